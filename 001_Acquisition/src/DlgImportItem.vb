' Loads library items from an .xls, .xlsx or .csv file and turns the chosen rows into acquisition
' records. btnOpen_Click reads the file into rDT through OpenExcel, then DisplayList fills the
' grid and ImportedList, flagging repeats inside the file and against the catalogue.
' btnImport_Click walks the ticked grid rows and inserts each one through Insert_Book, or through
' Insert_CMP or Insert_Thanks, which write LIB_ACQCMPRESOURCE with the SGTYPE set in the
' constructor. ImportBook starts a second path, bgWorker_DoWork, that imports straight from rDT
' and reports progress. Both paths update countComplete and countError, and Cancel uses those
' counters to save the unprocessed rows to a new file.
Imports System.IO
Imports BelsaVik
Imports BelsaVik.Dates
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ComponentModel
Imports LoadingForm

Public Class DlgImportItem
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Fills the second slot of the error codes shown in message boxes, giving texts such as
    ''' 06.&lt;formID&gt;.1.1 from Load_Language and Insert_CMP, and 06.&lt;formID&gt;.1.2 from
    ''' Insert_Thanks.
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmImportItem

    Private FileOpen As FileStream
    Private FileRead As StreamReader
    Private FileWrite As StreamWriter
    ''' <summary>
    ''' oexcel is created by btnPreview_Click, ImportBook and callExcel, while obook and osheet are
    ''' only assigned in callExcel. EndImport quits oexcel and releases all three COM references. It
    ''' is reached from the workbook branches of OpenExcel and from callExcel.
    ''' </summary>
    Private oexcel As Excel.Application
    Private obook As Excel.Workbook
    Private osheet As Excel.Worksheet

    ''' <summary>
    ''' FileName is the path picked in btnOpen_Click and is the path OpenExcel reads. FileName2 is
    ''' the abort file path that Cancel builds just before callExcel saves to it.
    ''' </summary>
    Private FileName As String
    Private FileName2 As String
    ''' <summary>
    ''' Lower-cased extension including the dot, such as .xls, .xlsx or .csv. It picks the reader
    ''' branch in OpenExcel and, through SaveFormat, the save format of the abort file.
    ''' </summary>
    Private TypeFile As String
    ''' <summary>
    ''' Rows read from the file, with columns named by its header row. Later code reads them by name
    ''' (TITLE, AUTHOR, ISN, EDITION, YEAR, UNIT, QUANTITY, PRICE, NET PRICE, PUBLISHER, NOTE), so a
    ''' file lacking one of these fails where that name is first used.
    ''' </summary>
    Private rDT As New DataTable
    ''' <summary>
    ''' Server date, taken once at construction; it names the abort file written by Cancel and
    ''' dates the gifts and donations imported.
    ''' </summary>
    Private _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    ''' <summary>
    ''' Number of rows in rDT, kept in step by OpenExcel and btnPreview_Click. It bounds the worker
    ''' loops, the progress percentage and the rows Generate_Sheet copies.
    ''' </summary>
    Private rowsCount As Integer = 0

    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objVendor As New Vendor
    Private objSuggestion As New AcqSuggestionClass
    Private objItem As New AcqMgnItem
    Private strSQL As String = ""
    ''' <summary>
    ''' countComplete plus countError counts the rows processed so far. Generate_Sheet takes that
    ''' sum as the first rDT index to save, and the worker turns it into the progress percentage. A
    ''' row whose insert returns False adds to neither counter.
    ''' </summary>
    Private countComplete As Integer = 0
    Private countError As Integer = 0
    Private countCancel As Integer = 0
    ''' <summary>
    ''' Set by btnCancel_Click and checked at the top of each row in btnImport_Click. The DoEvents
    ''' call inside that loop is what lets the cancel click be handled between rows.
    ''' </summary>
    Private importCancelled As Boolean = False
    ''' <summary>
    ''' Last sheet row written by Generate_Sheet. Starting at 1 puts the first data row on sheet row
    ''' 2, under the header.
    ''' </summary>
    Private eRow As Integer = 1

    ''' <summary>
    ''' Empty until a budget is picked in btnSelectBudget_Click. btnImport_Click copies it into each
    ''' record's UPID.
    ''' </summary>
    Private BudgetID As String = ""
    Private objPolicy As New Policy
    Private PUBLISHER As String = ""
    Dim count1 As Integer = 0, count2 As Integer = 0, count3 As Integer = 0, count4 As Integer = 0, count As Integer = 0
    ''' <summary>
    ''' Passed in through the constructor. In bgWorker_DoWork, book, compliment and thanks have
    ''' import branches, while serial and media reach branches that do nothing.
    ''' </summary>
    Enum ImportType
        book
        serial
        media
        compliment
        thanks
    End Enum
    Private _type As ImportType
    ''' <summary>
    ''' Holds 1 for compliment, 2 for thanks, and the Integer default 0 for every other type.
    ''' SetCmpResourceInsert writes it into the SGTYPE column as a literal number.
    ''' </summary>
    Private SGTYPE As Integer
    Private checkBibID As String
    ''' <summary>
    ''' Repeat result for the row being imported. Each loop sets it from the duplicate check before
    ''' calling the insert, because SetCmpResourceInsert reads it to write SGREPEATFLAG. A stale
    ''' value would flag the wrong row.
    ''' </summary>
    Private checkRepeat As Boolean
    Private checkRepeatNote As String

    Private checkSLID As String
    ''' <summary>
    ''' Sets SGTYPE from the import type. The empty Case Else leaves SGTYPE at 0 for book, serial
    ''' and media.
    ''' </summary>
    Sub New(ByVal type As ImportType)
        InitializeComponent()
        _type = type
        Select Case type
            Case ImportType.compliment : SGTYPE = 1
            Case ImportType.thanks : SGTYPE = 2
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Re-reads the chosen file through OpenExcel and shows it in FrmPreview. Only when the preview
    ''' closes with OK does rDT become the preview's table, with rowsCount following it, so later
    ''' rDT-based steps use that table. The grid is not rebuilt here.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If txtFile.Text = "" Then
            MessageBox.Show(getMessage("เลือก File ที่คุณต้องการนำเข้าข้อมูลรายการทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFile.Focus()
            Exit Sub
        Else
            If txtFile.Text <> "" Then
                ' Lower-casing lets .XLS or .Csv pass the extension test below.
                TypeFile = IO.Path.GetExtension(txtFile.Text)
                TypeFile = TypeFile.ToLower
            End If
        End If

        If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
            ' The Excel instance created here is quit and released by EndImport, which OpenExcel
            ' calls on its .xls and .xlsx branches.
            oexcel = CreateObject("Excel.Application")
            Dim finfo As New FileInfo(txtFile.Text)
            If Not finfo.Exists Then
                Application.DoEvents()
                MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                OpenExcel(FileName, TypeFile)
                Dim FrmPreview As New FrmPreview(rDT, FrmPreview.PreviewType.resource)
                If (FrmPreview.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                    rDT = New DataTable
                    rDT = FrmPreview._resourceDT
                    rowsCount = rDT.Rows.Count
                End If
            End If
        Else
            MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reads the worksheet named sheet1 through the Jet (.xls) or ACE (.xlsx) OLE DB provider, or
    ''' reads a CSV through ReadCSV, into a fresh rDT and sets rowsCount. The header row supplies
    ''' the column names. rDT is replaced before the read, so a failed open leaves an empty table
    ''' and shows a message. An extension outside the three cases leaves rDT and rowsCount
    ''' unchanged. The connection is disposed in Finally whichever branch ran.
    ''' </summary>
    Private Sub OpenExcel(ByVal fileName As String, ByVal type As String)
        Dim readConn As OleDb.OleDbConnection = Nothing
        Try
            Dim src As String = ""
            Dim readCMD As OleDb.OleDbCommand
            Dim readAdapter As OleDb.OleDbDataAdapter
            Select Case type
                Case ".xls" 'excel 97-2003
                    src = "provider=Microsoft.Jet.OLEDB.4.0; " & _
                            "data source='" & fileName & " ';Extended Properties=Excel 8.0;"
                    readConn = New OleDb.OleDbConnection(src)
                    readCMD = New OleDb.OleDbCommand("select * from [sheet1$]", readConn)
                    readAdapter = New OleDb.OleDbDataAdapter(readCMD)
                    rDT = New DataTable
                    readConn.Open()
                    readAdapter.Fill(rDT)
                    rowsCount = rDT.Rows.Count
                    ' Quits and releases the Excel instance. When this is reached from
                    ' btnOpen_Click, no instance was created, and the Catch inside EndImport
                    ' absorbs the resulting error.
                    EndImport()
                Case ".xlsx" 'excel 2007 2010
                    src = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='" & fileName & " ';Extended Properties=Excel 8.0;"
                    readConn = New OleDb.OleDbConnection(src)
                    readCMD = New OleDb.OleDbCommand("select * from [sheet1$]", readConn)
                    readAdapter = New OleDb.OleDbDataAdapter(readCMD)
                    rDT = New DataTable
                    readConn.Open()
                    readAdapter.Fill(rDT)
                    rowsCount = rDT.Rows.Count
                    EndImport()
                Case ".csv"
                    rDT = New DataTable
                    ' ReadCSV rethrows any failure, which lands in the Catch below with rDT
                    ' already emptied.
                    rDT = ReadCSV(fileName)
                    rowsCount = rDT.Rows.Count
            End Select

        Catch ex As Exception
            MessageBox.Show("Can not open file.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If readConn IsNot Nothing Then readConn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Lets the user pick a file, then loads it and builds the grid. OpenExcel and DisplayList run
    ''' even when the dialog is cancelled, reloading whatever FileName still holds from an earlier
    ''' pick. Budget selection is enabled once the grid has rows, and Preview and Import are enabled
    ''' according to whether a path is shown.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        With OpenFileDialog1
            .Filter = "(Excel File)*.xls|*.xls|(Excel File)*.xlsx|*.xlsx|(CSV File)*.csv|*.csv"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                FileName = .FileName
                txtFile.Text = FileName
            End If


            If txtFile.Text <> "" Then
                TypeFile = IO.Path.GetExtension(txtFile.Text)
                TypeFile = TypeFile.ToLower
            End If
        End With
        OpenExcel(FileName, TypeFile)
        DisplayList()
        If dgvResource.Rows.Count > 0 Then
            btnSelectBudget.Enabled = True
        End If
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
    ''' Starts the background import. It checks the extension and that the file exists, writes two
    ''' blue status lines into the dgv log grid, and hands the work to bgWorker_DoWork. DoEvents
    ''' repaints the log before the worker starts. RunWorkerAsync throws InvalidOperationException
    ''' if the worker is already busy, and the empty Catch turns a second start into a no-op.
    ''' </summary>
    Private Sub ImportBook()


        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                oexcel = CreateObject("Excel.Application")
                Dim FInfo As New FileInfo(txtFile.Text)
                If Not FInfo.Exists Then
                    Application.DoEvents()
                    MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                dgv.Rows.Clear()
                dgv.Rows.Add(getMessage("- กำลังอ่านข้อมูลจาก {0}", txtFile.Text))
                dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
                dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
                dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
                ' Clearing the selection keeps the default highlight off the first log line, so
                ' its blue text stays visible.
                dgv.CurrentRow.Selected = False
                Application.DoEvents()
                bgWorker.RunWorkerAsync()


            Else
                MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the prioid of the priority whose weight is 0, or an empty string when the query
    ''' throws. The import loops take their priority from objClass.GetPrioID instead.
    ''' </summary>
    Private Function GetPrioID() As String
        Try
            Dim sResult As String = "" 'ค่าที่ Return ออกไป
            strSQL = "select prioid from lib_acqprio where weight=0"
            Dim objExec As New BelsaVik.Database.DbExecute
            sResult = objExec.GetResult(strSQL)
            Return sResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Writes a cancel notice into the log grid and saves the unprocessed rows to a new file. The
    ''' path is the Acquisition subfolder of the application folder, plus AbortImportACQ, the
    ''' yyyyMMdd server date taken at construction, and the source extension. A .csv source
    ''' therefore gives a .csv abort file, and cancels on the same day reuse one name.
    ''' </summary>
    Private Sub Cancel()
        FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortImportACQ" & _CREATEDATE & TypeFile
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
    ''' Creates a new workbook, trims it to one sheet named sheet1, fills it through Generate_Sheet
    ''' and saves it to FileName2. Naming the sheet sheet1 matches the [sheet1$] query in OpenExcel,
    ''' so that query can read the saved file.
    ''' </summary>
    Private Sub callExcel()
        oexcel = CreateObject("Excel.Application")
        obook = oexcel.Workbooks.Add
        oexcel.Application.DisplayAlerts = True
        Dim c As Integer = oexcel.Application.Sheets.Count
        ' A new workbook may start with several sheets. Alerts are switched off so that deleting
        ' them raises no confirmation, and the count is re-read after each delete because the
        ' remaining sheets renumber.
        If c > 1 Then
            oexcel.Application.DisplayAlerts = False
            Dim i As Integer = c
            Do While i > 1
                oexcel.Application.Sheets(i).delete()
                i = oexcel.Application.Sheets.Count
            Loop
        End If
        osheet = CType(oexcel.Worksheets(1), Excel.Worksheet)
        osheet.Name = "sheet1"
        Generate_Sheet()
        obook.SaveAs(FileName2, SaveFormat(TypeFile))
        EndImport()
    End Sub
    ''' <summary>
    ''' Maps the source extension to an Excel save format: .xls to the 97-2003 format, .csv to CSV,
    ''' and anything else, .xlsx included, to the Open XML workbook.
    ''' </summary>
    Friend Shared Function SaveFormat(ByVal ext As String) As Excel.XlFileFormat
        Select Case ext
            Case ".xls" : Return Excel.XlFileFormat.xlExcel8
            Case ".csv" : Return Excel.XlFileFormat.xlCSV
            Case Else : Return Excel.XlFileFormat.xlOpenXMLWorkbook
        End Select
    End Function
    ''' <summary>
    ''' Writes ten header cells, then copies the rDT rows from index countComplete + countError to
    ''' the end. Example on a first cancel: with 10 rows, 3 completed and 1 error, rDT rows 4 to 9
    ''' land on sheet rows 2 to 7. The NOTE column is not written.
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
        For i As Integer = countComplete + countError To rowsCount - 1
            eRow += 1
            writeExcel(eRow, i)
        Next
    End Sub
    ''' <summary>
    ''' Here i is the sheet row and count is the rDT row index. The leading apostrophe makes Excel
    ''' keep a value as text, so ISN digits, years and quantities are not turned into numbers or
    ''' stripped of leading zeros. PRICE and NET PRICE go in without it so they stay numeric. Any
    ''' error, such as a missing column, is swallowed and leaves that sheet row partly filled.
    ''' </summary>
    Public Sub writeExcel(ByVal i As Integer, ByVal count As Integer)
        Try

            With rDT
                osheet.Range("A" & CStr(i)).Value = "'" & .Rows(count)("TITLE").ToString
                osheet.Range("B" & CStr(i)).Value = "'" & .Rows(count)("AUTHOR").ToString
                osheet.Range("C" & CStr(i)).Value = "'" & .Rows(count)("ISN").ToString
                osheet.Range("D" & CStr(i)).Value = "'" & .Rows(count)("EDITION").ToString
                osheet.Range("E" & CStr(i)).Value = "'" & .Rows(count)("YEAR").ToString
                osheet.Range("F" & CStr(i)).Value = "'" & .Rows(count)("UNIT").ToString
                osheet.Range("G" & CStr(i)).Value = "'" & .Rows(count)("QUANTITY").ToString
                osheet.Range("H" & CStr(i)).Value = .Rows(count)("PRICE").ToString
                osheet.Range("I" & CStr(i)).Value = .Rows(count)("NET PRICE").ToString
                osheet.Range("J" & CStr(i)).Value = "'" & .Rows(count)("PUBLISHER").ToString
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbLanguage from the policy's language query, displaying NAME and returning LANGCODE,
    ''' and preselects tha. An empty result leaves the combo as it was, and an error shows its code
    ''' with the exception text.
    ''' </summary>
    Private Sub Load_Language()
        Try

            Dim tableResult As New DataTable
            Dim objExec As New Database.DbExecute

            'ดึงข้อมูลมา
            strSQL = objPolicy.Language
            tableResult = objExec.GetRows(strSQL)

            If (tableResult Is Nothing OrElse tableResult.Rows.Count = 0) Then
                Exit Sub
            Else

                cmbLanguage.DataSource = tableResult
                cmbLanguage.DisplayMember = tableResult.Columns("NAME").ToString
                cmbLanguage.ValueMember = tableResult.Columns("LANGCODE").ToString
                SelectValue(cmbLanguage, "tha")
                cmbLanguage.Enabled = True

            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Imports the ticked grid rows on the UI thread. One Book object is reused for every row, so a
    ''' field set for one row and not reassigned carries into the next. The grid values come from
    ''' DisplayList, where prices were already formatted as #,##0.00. The insert routine is chosen
    ''' by the type given to the constructor, and the form closes when the loop ends.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        btnImport.Enabled = False
        btnCancel.Enabled = True
        importCancelled = False
        Dim _book As New AcqResourceType.Book
        For Each r As DataGridViewRow In dgvResource.Rows
            If importCancelled Then Exit For
            If CBool(r.Cells("ColCheck").Value) Then
                _book.MATTYPEID = 1
                _book.PROCESSID = 2
                _book.TITLE = objClass.ReTextToInsert(r.Cells("ColTitle").Value.ToString)
                _book.AUTHOR = objClass.ReTextToInsert(r.Cells("ColAuthor").Value.ToString)
                _book.ISBN = r.Cells("ColISN").Value.ToString
                _book.YEAR = r.Cells("ColYear").Value.ToString
                _book.EDITION = r.Cells("ColEdition").Value.ToString
                PUBLISHER = r.Cells("ColPublisher").Value.ToString
                _book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                _book.LANGCODE = cmbLanguage.SelectedValue.ToString
                _book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                _book.PRIOID = CInt(objClass.GetPrioID)
                _book.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                _book.UNIT = r.Cells("ColUnit").Value.ToString
                _book.ORIGIN = "IMP"
                _book.ORIGINID = 0
                _book.APPROVEFLAG = 0
                _book.EXAMINEFLAG = 0
                _book.PRICE = r.Cells("ColPrice").Value.ToString
                _book.NETPRICE = r.Cells("ColNetPrice").Value.ToString
                ' Prices read from the grid are text. An empty price becomes 0.00, and an empty
                ' net price copies the price. The discount is the percentage cut from price to net
                ' price: price 1,250.00 and net 1,000.00 give (1250 - 1000) / 1250 * 100 = 20.00.
                ' The test compares text, so only the exact string 0.00 skips the division; the
                ' grid's #,##0.00 format produces that string for zero.
                If _book.PRICE = "" Then
                    _book.PRICE = "0.00"
                End If

                If _book.NETPRICE = "" Then
                    _book.NETPRICE = _book.PRICE
                End If

                If _book.PRICE <> "0.00" And _book.NETPRICE <> "0.00" Then
                    _book.DISCOUNT = (((CDbl(_book.PRICE) - CDbl(_book.NETPRICE)) / CDbl(_book.PRICE)) * 100).ToString("###0.00")
                Else
                    _book.DISCOUNT = "0.00"
                End If

                ' With no budget picked, the record gets an empty UPID.
                If BudgetID = "" Then
                    _book.UPID = ""
                Else
                    _book.UPID = BudgetID
                End If

                _book.LOCATIONID = CInt(objClass.GetOfficerLocation(Member.Users.UserID))
                _book.ITEMSTATUS = 0
                _book.OFFICERID = Member.Users.UserID
                _book.CRTYPEID = 2
                _book.CREATETIME = objClass.GetServerTime
                ' The quantity cell must convert to an Integer; otherwise CInt throws, and this
                ' handler has no Catch around it.
                _book.QUANTITY = CInt(r.Cells("ColQuantity").Value.ToString)
                _book.NOTE = r.Cells("ColNote").Value.ToString

                Dim strMessage As String = ""
                Dim CPrepno As String = ""
                Dim CRepeatnote As String = ""
                Dim CRepeat As Boolean
                ' On a parallel site, the global checker returns the repeat flag, catalogue ID and
                ' note through ByRef arguments, and gives no acquisition bib ID. Otherwise
                ' objSuggestion.CheckRepeat leaves the same facts in its properties. Either way,
                ' checkRepeat must be set here, before the insert below reads it.
                If GlobalVar.isParallelSite = True Then
                    strMessage = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, CRepeat, CPrepno, CRepeatnote)
                    checkRepeat = CRepeat
                    _book.BIBID = CPrepno
                    _book.REPEATNOTE = CRepeatnote
                    _book.RACQBIBID = ""
                Else
                    strMessage = objSuggestion.CheckRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, "")

                    checkRepeat = objSuggestion._isRepeat
                    _book.REPEATNOTE = objSuggestion._RepeatNote
                    _book.BIBID = objSuggestion._BIBID
                    _book.RACQBIBID = objSuggestion._ACQBIBID
                End If
                ' This path requires only a title and a resolved publisher ID, while
                ' bgWorker_DoWork also requires author and ISBN. A row that fails either test
                ' counts as an error.
                If _book.TITLE = "" Then
                    countError += 1
                ElseIf _book.PUBLISHERID = "" Then
                    countError += 1
                Else
                    ' Complimentary and donated items use their own insert; every other type
                    ' goes through Insert_Book.
                    Dim inserted As Boolean
                    Select Case _type
                        Case ImportType.compliment : inserted = Insert_CMP(_book)
                        Case ImportType.thanks : inserted = Insert_Thanks(_book)
                        Case Else : inserted = objResource.Insert_Book(_book)
                    End Select
                    If inserted Then
                        countComplete += 1
                    End If
                End If
                ' Every ticked row that was reached turns grey, whether it was inserted, rejected
                ' or failed.
                r.DefaultCellStyle.BackColor = System.Drawing.Color.Gainsboro
                Application.DoEvents()
            End If
        Next
        ' The message appears whatever the counters hold, including after a cancel. Closing the
        ' form runs FormClosing, which sets DialogResult to OK.
        MessageBox.Show("Import completed")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops both import paths. The flag ends the UI loop, and CancelAsync sets
    ''' CancellationPending, so the worker stops at its next row check. Cancel then runs at once and
    ''' saves rows from countComplete + countError onward, so the first saved row depends on the
    ''' counters at the moment of the click. If the worker does not support cancellation, only the
    ''' flag is set.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        importCancelled = True
        If bgWorker.WorkerSupportsCancellation Then
            ' Cancel the asynchronous operation.  
            bgWorker.CancelAsync()
            btnImport.Enabled = False
            Cancel()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and imports rDT row by row for the book, compliment and thanks
    ''' types. The three branches differ only in the insert routine, in PROCESSID being set for
    ''' books alone, and in the location: books take the officer's location, the other two take the
    ''' configured library location. LANGCODE is fixed to tha here. Each row first checks
    ''' CancellationPending and sets e.Cancel, so RunWorkerCompleted sees the cancellation. Any
    ''' exception ends the loop at that row and shows a warning.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            Select Case _type
                Case ImportType.book
                    Dim _book As New AcqResourceType.Book
                    For i As Integer = 0 To rowsCount - 1
                        If bgWorker.CancellationPending Then
                            e.Cancel = True
                            Exit For
                        End If
                        _book.MATTYPEID = 1
                        _book.PROCESSID = 2
                        _book.TITLE = objClass.ReTextToInsert(rDT.Rows(i)("TITLE").ToString)
                        _book.AUTHOR = objClass.ReTextToInsert(rDT.Rows(i)("AUTHOR").ToString)
                        _book.ISBN = rDT.Rows(i)("ISN").ToString
                        _book.YEAR = rDT.Rows(i)("YEAR").ToString
                        _book.EDITION = rDT.Rows(i)("EDITION").ToString
                        PUBLISHER = rDT.Rows(i)("PUBLISHER").ToString
                        _book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                        _book.LANGCODE = "tha"
                        _book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                        _book.PRIOID = CInt(objClass.GetPrioID)
                        _book.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                        _book.UNIT = rDT.Rows(i)("UNIT").ToString
                        _book.ORIGIN = "IMP"
                        _book.ORIGINID = 0
                        _book.APPROVEFLAG = 0
                        _book.EXAMINEFLAG = 0
                        _book.PRICE = rDT.Rows(i)("PRICE").ToString
                        _book.NETPRICE = rDT.Rows(i)("NET PRICE").ToString

                        ' These are the same price and discount rules as in btnImport_Click, but
                        ' applied to the raw file text rather than to the formatted grid values.
                        If _book.PRICE = "" Then
                            _book.PRICE = "0.00"
                        End If

                        If _book.NETPRICE = "" Then
                            _book.NETPRICE = _book.PRICE
                        End If

                        If _book.PRICE <> "0.00" And _book.NETPRICE <> "0.00" Then
                            _book.DISCOUNT = (((CDbl(_book.PRICE) - CDbl(_book.NETPRICE)) / CDbl(_book.PRICE)) * 100).ToString("###0.00")
                        Else
                            _book.DISCOUNT = "0.00"
                        End If

                        _book.LOCATIONID = CInt(objClass.GetOfficerLocation(Member.Users.UserID))
                        _book.ITEMSTATUS = 0
                        _book.OFFICERID = Member.Users.UserID
                        _book.CRTYPEID = 2
                        _book.CREATETIME = objClass.GetServerTime
                        _book.QUANTITY = CInt(rDT.Rows(i)("QUANTITY").ToString)

                        Dim strMessage As String = ""
                        Dim BPrepno As String = ""
                        Dim BRepeatnote As String = ""
                        Dim BRepeat As Boolean
                        If GlobalVar.isParallelSite = True Then
                            strMessage = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, BRepeat, BPrepno, BRepeatnote)
                            checkRepeat = BRepeat
                            _book.BIBID = BPrepno
                            _book.REPEATNOTE = BRepeatnote
                            _book.RACQBIBID = ""
                        Else
                            strMessage = objSuggestion.CheckRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, "")
                            checkRepeat = objSuggestion._isRepeat
                            _book.REPEATNOTE = objSuggestion._RepeatNote
                            _book.BIBID = objSuggestion._BIBID
                            _book.RACQBIBID = objSuggestion._ACQBIBID
                        End If

                        ' This path rejects rows lacking a title, author or ISBN, as well as rows
                        ' whose publisher name found no ID.
                        If _book.TITLE = "" Or _book.AUTHOR = "" Or _book.ISBN = "" Then
                            countError += 1

                        ElseIf _book.PUBLISHERID = "" Then
                            countError += 1
                        Else
                            If objResource.Insert_Book(_book) Then
                                countComplete += 1
                            End If
                        End If
                        ' Progress is processed rows over rowsCount, as a percentage. The loop
                        ' only runs when rowsCount is above 0, so the division cannot be by zero.
                        ' The / operator gives a Double and CInt rounds halves to the nearest even
                        ' number: 2 of 3 rows gives 66.67 and reports 67, and 1 of 8 gives 12.5
                        ' and reports 12.
                        bgWorker.ReportProgress(CInt((((countComplete + countError) * 100) / rowsCount)))
                    Next
                Case ImportType.serial

                Case ImportType.compliment
                    Dim _book As New AcqResourceType.Book
                    With rDT
                        For i As Integer = 0 To rowsCount - 1
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit For
                            End If
                            _book.MATTYPEID = 1
                            _book.TITLE = objClass.ReTextToInsert(.Rows(i)("TITLE").ToString)
                            _book.AUTHOR = objClass.ReTextToInsert(.Rows(i)("AUTHOR").ToString)
                            _book.ISBN = .Rows(i)("ISN").ToString
                            _book.YEAR = .Rows(i)("YEAR").ToString
                            _book.EDITION = .Rows(i)("EDITION").ToString
                            PUBLISHER = .Rows(i)("PUBLISHER").ToString
                            _book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            _book.LANGCODE = "tha"
                            _book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                            _book.PRIOID = CInt(objClass.GetPrioID)
                            _book.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            _book.UNIT = .Rows(i)("UNIT").ToString
                            _book.ORIGIN = "IMP"
                            _book.ORIGINID = 0
                            _book.APPROVEFLAG = 0
                            _book.EXAMINEFLAG = 0
                            _book.PRICE = .Rows(i)("PRICE").ToString
                            _book.NETPRICE = .Rows(i)("NET PRICE").ToString

                            If _book.PRICE = "" Then
                                _book.PRICE = "0.00"
                            End If

                            If _book.NETPRICE = "" Then
                                _book.NETPRICE = _book.PRICE
                            End If

                            If _book.PRICE <> "0.00" And _book.NETPRICE <> "0.00" Then
                                _book.DISCOUNT = (((CDbl(_book.PRICE) - CDbl(_book.NETPRICE)) / CDbl(_book.PRICE)) * 100).ToString("###0.00")
                            Else
                                _book.DISCOUNT = "0.00"
                            End If

                            _book.LOCATIONID = CInt(BelsaVik.Library.LibConfig.LocationID)
                            _book.ITEMSTATUS = 0
                            _book.OFFICERID = Member.Users.UserID
                            _book.CRTYPEID = 2
                            _book.CREATETIME = objClass.GetServerTime
                            _book.QUANTITY = CInt(.Rows(i)("QUANTITY").ToString)

                            Dim strMessage As String = ""
                            Dim CMPPrepno As String = ""
                            Dim CMPRepeatnote As String = ""
                            Dim CMPRepeat As Boolean
                            If GlobalVar.isParallelSite = True Then
                                strMessage = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, CMPRepeat, CMPPrepno, CMPRepeatnote)
                                checkRepeat = CMPRepeat
                                _book.BIBID = CMPPrepno
                                _book.REPEATNOTE = CMPRepeatnote
                                _book.RACQBIBID = ""
                            Else
                                strMessage = objSuggestion.CheckRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, "")
                                checkRepeat = objSuggestion._isRepeat
                                _book.REPEATNOTE = objSuggestion._RepeatNote
                                _book.BIBID = objSuggestion._BIBID
                                _book.RACQBIBID = objSuggestion._ACQBIBID
                            End If

                            If _book.TITLE = "" Or _book.AUTHOR = "" Or _book.ISBN = "" Then
                                countError += 1
                            ElseIf _book.PUBLISHERID = "" Then
                                countError += 1
                            Else
                                If Insert_CMP(_book) Then
                                    countComplete += 1
                                End If
                            End If
                            bgWorker.ReportProgress(CInt((((countComplete + countError) * 100) / rowsCount)))
                        Next
                    End With


                Case ImportType.thanks
                    Dim _book As New AcqResourceType.Book
                    With rDT
                        For i As Integer = 0 To rowsCount - 1
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit For
                            End If
                            _book.MATTYPEID = 1
                            _book.TITLE = objClass.ReTextToInsert(.Rows(i)("TITLE").ToString)
                            _book.AUTHOR = objClass.ReTextToInsert(.Rows(i)("AUTHOR").ToString)
                            _book.ISBN = .Rows(i)("ISN").ToString
                            _book.YEAR = .Rows(i)("YEAR").ToString
                            _book.EDITION = .Rows(i)("EDITION").ToString
                            PUBLISHER = .Rows(i)("PUBLISHER").ToString
                            _book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            _book.LANGCODE = "tha"
                            _book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                            _book.PRIOID = CInt(objClass.GetPrioID)
                            _book.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            _book.UNIT = .Rows(i)("UNIT").ToString
                            _book.ORIGIN = "IMP"
                            _book.ORIGINID = 0
                            _book.APPROVEFLAG = 0
                            _book.EXAMINEFLAG = 0
                            _book.PRICE = .Rows(i)("PRICE").ToString
                            _book.NETPRICE = .Rows(i)("NET PRICE").ToString
                            If _book.PRICE = "" Then
                                _book.PRICE = "0.00"
                            End If

                            If _book.NETPRICE = "" Then
                                _book.NETPRICE = _book.PRICE
                            End If

                            If _book.PRICE <> "0.00" And _book.NETPRICE <> "0.00" Then
                                _book.DISCOUNT = (((CDbl(_book.PRICE) - CDbl(_book.NETPRICE)) / CDbl(_book.PRICE)) * 100).ToString("###0.00")
                            Else
                                _book.DISCOUNT = "0.00"
                            End If

                            _book.LOCATIONID = CInt(BelsaVik.Library.LibConfig.LocationID)
                            _book.ITEMSTATUS = 0
                            _book.OFFICERID = Member.Users.UserID
                            _book.CRTYPEID = 2
                            _book.CREATETIME = objClass.GetServerTime
                            _book.QUANTITY = CInt(.Rows(i)("QUANTITY").ToString)

                            Dim strMessage As String = ""
                            Dim THsPrepno As String = ""
                            Dim THsRepeatnote As String = ""
                            Dim THsRepeat As Boolean
                            If GlobalVar.isParallelSite = True Then
                                strMessage = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, THsRepeat, THsPrepno, THsRepeatnote)
                                checkRepeat = THsRepeat
                                _book.BIBID = THsPrepno
                                _book.REPEATNOTE = THsRepeatnote
                                _book.RACQBIBID = ""
                            Else
                                strMessage = objSuggestion.CheckRepeat(_book.TITLE, _book.AUTHOR, _book.ISBN, _book.YEAR, _book.EDITION, "")
                                checkRepeat = objSuggestion._isRepeat
                                _book.REPEATNOTE = objSuggestion._RepeatNote
                                _book.BIBID = objSuggestion._BIBID
                                _book.RACQBIBID = objSuggestion._ACQBIBID
                            End If

                            If _book.TITLE = "" Or _book.AUTHOR = "" Or _book.ISBN = "" Then
                                countError += 1
                            ElseIf _book.PUBLISHERID = "" Then
                                countError += 1
                            Else
                                If Insert_Thanks(_book) Then
                                    countComplete += 1
                                End If
                            End If
                            bgWorker.ReportProgress(CInt((((countComplete + countError) * 100) / rowsCount)))
                        Next
                    End With

                Case Else

            End Select

        Catch ex As Exception
            MessageBox.Show(getMessage("รูปแบบไฟล์ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one LIB_ACQCMPRESOURCE row inside its own transaction. SetCmpResourceInsert builds
    ''' the command. A successful execute commits and returns True, while any exception rolls back,
    ''' shows code 06.&lt;formID&gt;.1.1 with the error text, and returns False. If OpenConn fails,
    ''' the function ends without a Return and yields False, the Boolean default. The connection is
    ''' closed again in Finally, after the close already done on success.
    ''' </summary>
    Private Function Insert_CMP(ByVal _book As AcqResourceType.Book) As Boolean
        Dim result As Boolean
        Dim success As Boolean = False

        Dim strDateTemp As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim adjustDateValue As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim objExec As New BelsaVik.Database.DbExecute

        Dim oraConnect As New Oracle.ManagedDataAccess.Client.OracleConnection

        If objExec.OpenConn(oraConnect) Then
            Dim oraComm As Oracle.ManagedDataAccess.Client.OracleCommand = oraConnect.CreateCommand

            Dim oraTrans As Oracle.ManagedDataAccess.Client.OracleTransaction
            oraTrans = oraConnect.BeginTransaction
            oraComm.Transaction = oraTrans
            Try
                'ส่วนขอที่เก็บในacqcmpresource
                SetCmpResourceInsert(oraComm, _book)
                ''''''''''''''''''''''''
                oraComm.ExecuteNonQuery()

                oraTrans.Commit()

                objExec.CloseConn(oraConnect)
                Return True
            Catch ex As Exception
                oraTrans.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                objExec.CloseConn(oraConnect)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Performs the same single-row transactional insert as Insert_CMP, but reports code
    ''' 06.&lt;formID&gt;.1.2. The row it writes differs from a compliment row only in the SGTYPE
    ''' value fixed by the constructor.
    ''' </summary>
    Private Function Insert_Thanks(ByVal _book As AcqResourceType.Book) As Boolean
        Dim result As Boolean
        Dim success As Boolean = False

        Dim strDateTemp As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim adjustDateValue As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim objExec As New BelsaVik.Database.DbExecute

        Dim oraConnect As New Oracle.ManagedDataAccess.Client.OracleConnection

        If objExec.OpenConn(oraConnect) Then
            Dim oraComm As Oracle.ManagedDataAccess.Client.OracleCommand = oraConnect.CreateCommand

            Dim oraTrans As Oracle.ManagedDataAccess.Client.OracleTransaction
            oraTrans = oraConnect.BeginTransaction
            oraComm.Transaction = oraTrans
            Try
                'ส่วนขอที่เก็บในacqcmpresource
                SetCmpResourceInsert(oraComm, _book)
                ''''''''''''''''''''''''
                oraComm.ExecuteNonQuery()

                oraTrans.Commit()

                objExec.CloseConn(oraConnect)
                Return True
            Catch ex As Exception
                oraTrans.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 2) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                objExec.CloseConn(oraConnect)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Builds the insert for LIB_ACQCMPRESOURCE and binds its parameters. BindByName makes Oracle
    ''' match the :p_ names rather than positions, which lets :p_quantity fill both SGQUANTITY and
    ''' RECPQTY from one parameter. The parameters are cleared first so that earlier ones on the
    ''' command are not kept.
    ''' </summary>
    Private Sub SetCmpResourceInsert(ByVal oraComm As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal _book As AcqResourceType.Book)
        strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGAUTHOR,SGISBN"
        strSQL &= ",SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
        strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
        strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY)"
        ' The repeat flag goes in as a literal 1 or 0 taken from the check made for this row
        ' (checkRepeat), and SGSTATUS is always 1.
        strSQL &= " VALUES(:p_title,:p_author,:p_isbn,:p_year,:p_edition,:p_publisher,:p_quantity,:p_date,:p_time"
        'check
        If checkRepeat Then
            strSQL &= ",1"
        Else
            strSQL &= ",0"
        End If
        strSQL &= ",:p_repeatnote,1,:p_langcode,:p_patron,:p_mattype,:p_location,:p_unit,:p_prio,:p_reason,:p_vdid"
        strSQL &= "," & SGTYPE & ",:p_quantity)"

        oraComm.CommandText = strSQL
        oraComm.BindByName = True
        oraComm.Parameters.Clear()
        With oraComm.Parameters
            'TITLE and AUTHOR arrive prepared for a quoted literal
            .Add("p_title", DbValue(Replace(_book.TITLE, "''", "'")))
            .Add("p_author", DbValue(Replace(_book.AUTHOR, "''", "'")))
            .Add("p_isbn", DbValue(_book.ISBN))
            .Add("p_year", DbValue(_book.YEAR))
            .Add("p_edition", DbValue(_book.EDITION))
            .Add("p_publisher", DbValue(_book.PUBLISHERID))
            .Add("p_quantity", DbValue(_book.QUANTITY))
            ' The two-argument If takes the record's CREATEDATE when it is not Nothing, and
            ' otherwise the server date taken at construction.
            .Add("p_date", DbValue(If(_book.CREATEDATE, _CREATEDATE)))
            .Add("p_time", DbValue(_book.CREATETIME))
            .Add("p_repeatnote", DbValue(_book.REPEATNOTE))
            .Add("p_langcode", DbValue(_book.LANGCODE))
            .Add("p_patron", DbValue(_book.PATRONID))
            .Add("p_mattype", DbValue(_book.MATTYPEID))
            .Add("p_location", DbValue(_book.LOCATIONID))
            .Add("p_unit", DbValue(_book.UNIT))
            .Add("p_prio", DbValue(_book.PRIOID))
            .Add("p_reason", DbValue(_book.REASON))
            .Add("p_vdid", DbValue(_book.VDID))
        End With
    End Sub
    ''' <summary>
    ''' Maps Nothing to DBNull.Value so the parameter sends SQL NULL. Empty strings and all other
    ''' values pass through unchanged.
    ''' </summary>
    Private Shared Function DbValue(ByVal value As Object) As Object
        If value Is Nothing Then Return DBNull.Value
        Return value
    End Function
    ''' <summary>
    ''' Releases a COM reference with Marshal.ReleaseComObject, then forces a garbage collection so
    ''' the remaining runtime wrappers are finalized and the Excel process can end. A failed release
    ''' is ignored.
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
    ''' Quits Excel first, then releases the sheet, the workbook and the application, in that order.
    ''' All steps share one Try, so an error at Quit, such as oexcel being Nothing, skips the
    ''' releases and is ignored.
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
    ''' Raised on the UI thread, so the label and bar can be set directly. The percentage from
    ''' DoWork stays between 0 and 100.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString & "%"
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Shows the outcome in lblPercent and re-enables Import. countCancel is the number of rows
    ''' never reached: 20 rows with 12 completed and 3 errors leave 5.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If e.Cancelled Then
            lblPercent.Text = "Canceled!"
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
    End Sub

    ''' <summary>
    ''' Asks the worker to stop, disposes it, and sets DialogResult to OK, so the caller sees OK
    ''' however the dialog was closed.
    ''' </summary>
    Private Sub FrmImportItem2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        bgWorker.CancelAsync()
        bgWorker.Dispose()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the file type chooser with the resources option. Nothing further happens here after
    ''' OK.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim f As New FrmSelectFileType("resources")
        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Reads a CSV in code page 874 into a DataTable. The text is split on carriage returns, and
    ''' the first line gives the column names. Each line has stray CR and LF characters removed
    ''' before it is split on commas, and reading stops at the first empty line. Fields are not
    ''' unquoted, so a field must not contain a comma, and a line with more fields than columns
    ''' throws. The header line is also added as a row and then deleted; a row still in the Added
    ''' state is removed outright, so Rows.Count excludes it.
    ''' </summary>
    Private Function ReadCSV(ByVal path As String) As DataTable
        Dim column As String() = Nothing
        Try
            Dim sr As New StreamReader(path, System.Text.Encoding.GetEncoding(874))
            ' convert content to array (row)
            Dim allText As String = sr.ReadToEnd().Trim()
            sr.Close()
            sr.Dispose()

            ' ตัดคำด้วย \r
            Dim rows As String() = allText.Split(ControlChars.Cr)
            Dim dt As New DataTable ' datatable
            column = rows(0).Split(",")
            For Each s As String In column
                dt.Columns.Add(s.ToString)
            Next

            Dim tempRows As String = ""
            For Each row As String In rows
                Dim dr As DataRow = dt.NewRow
                tempRows = row.Replace(Convert.ToString(ControlChars.Cr), "").Replace(Convert.ToString(ControlChars.Lf), "")
                If tempRows = "" Then Exit For
                dr.ItemArray = tempRows.Split(",")
                dt.Rows.Add(dr)
            Next
            dt.Rows(0).Delete()
            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Snapshot of the grid rows built by DisplayList, including the DUPFILE and DUPDB flags.
    ''' SearchRecord filters it, and tsbShowAll_Click restores the grid from it.
    ''' </summary>
    Dim ImportedList As DataTable
    Private SumNetPrice As Decimal
    ''' <summary>
    ''' Rebuilds ImportedList and the grid from rDT and flags duplicates. Rows with neither a title
    ''' nor an ISN are skipped. A row is a repeat within the file when an earlier row has the same
    ''' key, which is the lower-cased title without spaces followed by the ISN: Data Base with 123
    ''' and database with 123 both give database123, and only the second is flagged. A row is a
    ''' repeat in the database when CheckDupInDB finds its ISN. Every row starts ticked.
    ''' </summary>
    Private Sub DisplayList()
        ImportedList = New DataTable("ImportedList")
        ImportedList.Columns.Add("DUPFILE", GetType(String))
        ImportedList.Columns.Add("DUPDB", GetType(String))
        ImportedList.Columns.Add("TITLE", GetType(String))
        ImportedList.Columns.Add("AUTHOR", GetType(String))
        ImportedList.Columns.Add("ISN", GetType(String))
        ImportedList.Columns.Add("EDITION", GetType(String))
        ImportedList.Columns.Add("YEAR", GetType(String))
        ImportedList.Columns.Add("UNIT", GetType(String))
        ImportedList.Columns.Add("QUANTITY", GetType(String))
        ImportedList.Columns.Add("PRICE", GetType(String))
        ImportedList.Columns.Add("NET PRICE", GetType(String))
        ImportedList.Columns.Add("PUBLISHER", GetType(String))
        ImportedList.Columns.Add("NOTE", GetType(String))
        Dim HL As New Hashtable
        Dim Key As String = ""

        Dim IsDupInFile As Boolean = False
        Dim DupFile As String = ""

        dgvResource.Rows.Clear()
        Dim AAA, BBB As Decimal
        Dim DupDB1, strISN As String
        DupDB1 = "" : strISN = ""
        For Each dr As DataRow In rDT.Rows
            If dr.Item("TITLE").ToString <> "" Or dr.Item("ISN").ToString <> "" Then
                IsDupInFile = False
                DupFile = ""
                DupDB1 = ""
                Key = dr.Item("TITLE").ToString.ToLower.Replace(" ", "") & dr.Item("ISN").ToString
                If HL.ContainsKey(Key) Then
                    IsDupInFile = True
                    DupFile = "Repeat"
                Else
                    HL.Add(Key, Key)
                End If

                DupDB1 = CheckDupInDB(dr.Item("TITLE").ToString, dr.Item("ISN").ToString)
                If DupDB1 = "" Then
                    strISN = ""
                Else
                    strISN = "Repeat"
                End If
                If DupDB1 <> "" Then
                    strISN = "Repeat"
                End If
                ' Empty prices are written back into rDT as 0, so rDT itself changes here.
                ' Parsable prices are shown as #,##0.00, so 1250 becomes 1,250.00, while text that
                ' is not a number is shown as 0.
                If dr.Item("PRICE").ToString = "" Then
                    dr.Item("PRICE") = "0"
                End If
                If dr.Item("NET PRICE").ToString = "" Then
                    dr.Item("NET PRICE") = "0"
                End If

                Dim Price, NetPrice As String
                Try
                    Price = CDbl(dr.Item("PRICE").ToString).ToString("#,##0.00")
                Catch ex As Exception
                    Price = 0.0
                End Try

                Try
                    NetPrice = CDbl(dr.Item("NET PRICE").ToString).ToString("#,##0.00")
                Catch ex As Exception
                    NetPrice = 0.0
                End Try
                ImportedList.Rows.Add(DupFile, strISN, dr.Item("TITLE").ToString, dr.Item("AUTHOR").ToString, dr.Item("ISN").ToString, dr.Item("EDITION").ToString, dr.Item("YEAR").ToString, dr.Item("UNIT").ToString, dr.Item("QUANTITY").ToString, Price, NetPrice, dr.Item("PUBLISHER").ToString, dr.Item("NOTE").ToString)
                ' The grid columns are: 0 the tick box, 1 the file repeat flag, 2 the database
                ' repeat flag, then the fields in ImportedList order. Cells 1 and 2 turn MistyRose
                ' for repeats.
                dgvResource.Rows.Add(True, DupFile, strISN, dr.Item("TITLE").ToString, dr.Item("AUTHOR").ToString, dr.Item("ISN").ToString, dr.Item("EDITION").ToString, dr.Item("YEAR").ToString, dr.Item("UNIT").ToString, dr.Item("QUANTITY").ToString, Price, NetPrice, dr.Item("PUBLISHER").ToString, dr.Item("NOTE").ToString)
                If strISN = "Repeat" Then
                    dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(2).Style.BackColor = Color.MistyRose
                End If
                If DupFile = "Repeat" Then
                    dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(1).Style.BackColor = Color.MistyRose
                End If
                dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(0).ReadOnly = False
                Application.DoEvents()
            End If

        Next
        CalculatePurchase()
        MessageBox.Show("Import completed")
    End Sub

    ''' <summary>
    ''' Totals the net price and counts the rows whose tick box in column 0 is set, then writes both
    ''' to the labels. The net price cells hold grouped text such as 1,250.00, which CDbl reads back
    ''' as 1250 when the current culture groups digits with commas.
    ''' </summary>
    Private Sub CalculatePurchase()
        Dim SumNetPrice As Decimal
        Dim countR As Integer = 0
        For Each r As DataGridViewRow In dgvResource.Rows
            If CBool(r.Cells(0).Value) Then
                SumNetPrice += CDbl(r.Cells("ColNetPrice").Value)
                countR = countR + 1
            End If
        Next
        lblSumNetPrice.Text = Convert.ToDouble(SumNetPrice).ToString("#,##0.00")
        lblCountRecord.Text = countR.ToString
        Application.DoEvents()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        SearchRecord()
    End Sub

    ''' <summary>
    ''' Filters ImportedList with DataTable.Select, using the text of tsbSearchType as the column
    ''' name, so that text must match an ImportedList column such as TITLE. Single quotes in the
    ''' search text are doubled to keep the LIKE literal intact: O'Brien gives TITLE
    ''' LIKE'%O''Brien%'. With no match the grid keeps its rows; otherwise it is refilled with the
    ''' matches, all ticked. The totals are recalculated in both cases.
    ''' </summary>
    Private Sub SearchRecord()
        Dim rdr() As DataRow

        Dim str = tsbSearchType.Text
        rdr = ImportedList.Select(str & " LIKE'%" & Replace(SearchBox.Text, "'", "''") & "%'")
        If rdr.Length = 0 Then
            MessageBox.Show("ไม่พบรายการที่สืบค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            dgvResource.Rows.Clear()

            For i As Integer = 0 To rdr.Length - 1
                dgvResource.Rows.Add(True, rdr(i).Item("DUPFILE").ToString, rdr(i).Item("DUPDB").ToString, rdr(i).Item("TITLE").ToString, rdr(i).Item("AUTHOR").ToString, rdr(i).Item("ISN").ToString, rdr(i).Item("EDITION").ToString, rdr(i).Item("YEAR").ToString, rdr(i).Item("UNIT").ToString, rdr(i).Item("QUANTITY").ToString, rdr(i).Item("PRICE").ToString, rdr(i).Item("NET PRICE").ToString, rdr(i).Item("PUBLISHER").ToString, rdr(i).Item("NOTE").ToString)
                If rdr(i).Item("DUPFILE").ToString = "Repeat" Then
                    dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(1).Style.BackColor = Color.MistyRose
                End If
                If rdr(i).Item("DUPDB").ToString = "Repeat" Then
                    dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(2).Style.BackColor = Color.MistyRose
                End If
            Next
        End If
        CalculatePurchase()
    End Sub
    Private Function CheckDupInFile(ByVal Title As String, ByVal ISN As String) As Boolean
    End Function
    ''' <summary>
    ''' Returns the BIBID of the first catalogue record whose ISBN/ISSN equals ISN and whose status
    ''' is not '0', or an empty string when none matches. Only ISN takes part in the lookup.
    ''' </summary>
    Private Function CheckDupInDB(ByVal Title As String, ByVal ISN As String) As String
        Dim bibID As String = ""
        strSQL = "SELECT a.BIBID FROM LIB_BIBINFO a, LIB_BIBISBN b WHERE "
        strSQL &= "  b.ISBNISSN = '" & Replace(ISN, "'", "''") & "' AND a.BIBID = b.BIBID "
        strSQL &= " and a.BIBSTATUSID <> '0'"
        Dim dbExecute As New BelsaVik.Database.DbExecute
        Dim RS As DataTable = dbExecute.GetRows(strSQL)
        If RS.Rows.Count > 0 Then
            bibID = RS.Rows(0).Item("BIBID").ToString
        End If
        Return bibID
    End Function

    ''' <summary>
    ''' Refills the grid with every ImportedList row and ticks all of them again, so any earlier
    ''' unticks are lost, then recalculates the totals.
    ''' </summary>
    Private Sub tsbShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowAll.Click
        dgvResource.Rows.Clear()

        For Each dr As DataRow In ImportedList.Rows

            dgvResource.Rows.Add(True, dr.Item("DUPFILE").ToString, dr.Item("DUPDB").ToString, dr.Item("TITLE").ToString, dr.Item("AUTHOR").ToString, dr.Item("ISN").ToString, dr.Item("EDITION").ToString, dr.Item("YEAR").ToString, dr.Item("UNIT").ToString, dr.Item("QUANTITY").ToString, dr.Item("PRICE").ToString, dr.Item("NET PRICE").ToString, dr.Item("PUBLISHER").ToString, dr.Item("NOTE").ToString)
            If dr.Item("DUPFILE").ToString = "Repeat" Then
                dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(1).Style.BackColor = Color.MistyRose
            End If
            If dr.Item("DUPDB").ToString = "Repeat" Then
                dgvResource.Rows(dgvResource.Rows.Count - 1).Cells(2).Style.BackColor = Color.MistyRose
            End If
        Next
        CalculatePurchase()
    End Sub

    Private Sub dgvResource_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResource.CellContentClick

    End Sub

    ''' <summary>
    ''' Ticks or unticks every row currently shown, which after a search means only the matching
    ''' rows, then recalculates the totals.
    ''' </summary>
    Private Sub cbCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCategory.CheckedChanged
        If cbCategory.Checked Then
            'True
            For Each r As DataGridViewRow In dgvResource.Rows
                r.Cells(0).Value = True
            Next
        Else
            'False
            For Each r As DataGridViewRow In dgvResource.Rows
                r.Cells(0).Value = False
            Next
        End If
        CalculatePurchase()
    End Sub

    Private Sub SearchBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchRecord()
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere in column 0 toggles that row's tick box by hand, and the totals are
    ''' recalculated only then. Clicks in other columns change nothing.
    ''' </summary>
    Private Sub dgvResource_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResource.CellClick
        Dim t As Boolean = False
        Select Case dgvResource.CurrentCell.ColumnIndex
            Case 0
                If CBool(dgvResource.CurrentRow.Cells(0).Value) Then
                    dgvResource.CurrentRow.Cells(0).Value = False

                Else
                    dgvResource.CurrentRow.Cells(0).Value = True

                End If
                t = True
                Application.DoEvents()
        End Select

        If t Then
            CalculatePurchase()
        End If
    End Sub

    ''' <summary>
    ''' Opens the budget picker for the current budget year. On OK it stores the chosen UPID in
    ''' BudgetID for btnImport_Click and shows the budget's name, code, amount and balances as
    ''' #,##0.00. Errors are ignored.
    ''' </summary>
    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click
        Try
            Dim f As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                BudgetID = f._UPID
                txtBName.Text = f._NameTH & " " & f._Year
                txtBCode.Text = f._Code
                txtBAmount.Text = CDbl(f._Amount).ToString("#,##0.00")
                txtBBalance.Text = CDbl(f._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(f._BalanceTemp).ToString("#,##0.00")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loading the languages here fills cmbLanguage before btnImport_Click can read its
    ''' SelectedValue.
    ''' </summary>
    Private Sub DlgImportItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Language()
    End Sub
End Class
