' Imports vendor records from an Excel or CSV file into the LIB_ACQVENDOR table. The user picks a
' file, then Import loads it into rDT through OLE DB or ReadCSV. A BackgroundWorker then walks the
' rows, skipping rows with no Thai name or whose Thai or English name already exists, and saves
' the rest through Insert_Vendor. rDT and the counters are fields shared by the worker and the UI
' handlers, which show progress and totals. Cancelling stops the worker and writes the unprocessed
' rows to a new workbook through Excel automation, using the same sheet name and column headers
' that the import reads.
Imports NorvilorApp.TalisHahu
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Public Class FrmImportVendor
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, formatted as
    ''' 06.formID.n.1.
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmImportVendor      ' set form id - 06/04/2561
    Private FileOpen As FileStream
    Private FileRead As StreamReader
    Private FileWrite As StreamWriter
    ' Define a DataSet and SQL
    Dim ds As New DataSet
    Dim strSQL As String = ""
    Dim BudgetID As String = ""
    Dim UserID As String = ""
    Private objClass As New AcqClass
    Dim objResource As New Vendor
    Dim objItem As New AcqMgnItem


    Dim TxtStr As String            'TxtStr เก็บค่าจาก File Text
    Private FileName As String, FileName2 As String = ""
    Dim iRound As Double
    Private iRounds As Double
    Dim icancel As Double
    Dim A As String
    Dim Flag_Cancel As Boolean
    Dim found_pos As String
    Dim TxtStr_Len As Integer
    Dim File_Name As String
    Dim TypeFile As String
    Dim currTodate As String
    Dim header As String
    Dim savecancel As Boolean = False
    Private currrow As Integer
    Private rowmax As Short
    Private row As Integer
    Private cMax As Integer
    Private i As Integer

    Private XlApp As Excel.Application, oexcel As Excel.Application, obook As Excel.Workbook, osheet As Excel.Worksheet
    ''' <summary>
    ''' Each flag pre-ticks one checkbox. Insert_Vendor reads the ticked boxes and sets the same
    ''' role flags on every imported vendor.
    ''' </summary>
    Public Sub New(vendor As Boolean, publisher As Boolean, bookshop As Boolean, doner As Boolean, edb As Boolean)
        InitializeComponent()
        If vendor = True Then ckbVendor.Checked = True
        If publisher = True Then ckbPublisher.Checked = True
        If bookshop = True Then ckbBookShop.Checked = True
        If doner = True Then ckbDoner.Checked = True
        If edb = True Then ckbEDB.Checked = True
    End Sub
    Dim processrunning As Boolean = False
    Dim closeform As String = Nothing
    Dim chkfirstrec As Boolean = True
    Dim errmessage As String
    Private _VDID As String = ""
    Private _VDNAMETH As String = ""
    Private _VDNAMEENG As String = ""
    Private _VDADDRTH As String = ""
    Private _VDADDRENG As String = ""
    Private _VDPROVINCE As String = ""
    Private _VDCOUNTRY As String = ""
    Private _VDPOSTCODE As String = ""
    Private _VDTEL As String = ""
    Private _VDFAX As String = ""
    Private _VDUSERNAME As String = ""
    Private _VDPASSWORD As String = ""
    Private _VDLICENSE As String = ""
    Private _VDMAIL As String = ""
    ''' <summary>
    ''' Evaluated once when the form is created, so every vendor and history row saved in this
    ''' session gets the same server date in yyyyMMdd form, even when an import runs past midnight.
    ''' </summary>
    Private _VDREGDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Private _VDWEBSITE As String = ""
    Private _VDCONTACTLANG As String = ""
    Private _VENDORFLAG As Integer = 0
    Private _PUBLISHERFLAG As Integer = 0
    Private _DONERFLAG As Integer = 0
    Private _BOOKSHOPFLAG As Integer = 0
    Private _EDBFLAG As Integer = 0
    Private _VDCODE As String = ""
    Private _VDCONTECTPERSON As String = ""
    ''' <summary>
    ''' Also fixed when the form is created. It names the abort workbook, so two cancels on the same
    ''' form target the same file path.
    ''' </summary>
    Private _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

    ''' <summary>
    ''' Rows loaded by OpenExcel. The worker reads them by column name, so the source must have
    ''' NAMETHAI, NAMEENG, VENDORCODE, LICENSE, CONTACTNAME, ADDRTHAI, PROVINCE, POSTCODE, ADDRENG,
    ''' TEL, FAX, EMAIL and WEBSITE headers.
    ''' </summary>
    Dim rDT As New DataTable
    Dim rowsCount As Integer = 0

    ''' <summary>
    ''' Written by the worker thread and read by the progress and completion handlers. countComplete
    ''' plus countError plus countRepeat is the number of rows settled so far.
    ''' </summary>
    Dim countComplete As Integer = 0, countError As Integer = 0, countCancel As Integer = 0, countRepeat As Integer = 0
    ''' <summary>
    ''' Last sheet row written to the abort workbook. It starts at the header row and is never
    ''' reset, so a later cancel on the same form continues further down the sheet.
    ''' </summary>
    Dim eRow As Integer = 1


    ''' <summary>
    ''' Saves one vendor and one history row inside a single transaction, using the underscore
    ''' fields filled by the worker loop. Returns True only after commit. A database error rolls
    ''' back both inserts, shows code 06.formID.1.1 and returns False. If OpenConn fails, the
    ''' function reaches its end without a Return and so yields False.
    ''' </summary>
    Private Function Insert_Vendor() As Boolean
        Dim currTime As String = objClass.GetServerTime
        Dim strTempid As String = ""
        Dim _recordcreate As Integer = 0
        ' Each checkbox becomes a 0 or 1 flag, which is concatenated into the SQL as a number
        ' literal rather than bound.
        If ckbVendor.Checked = True Then
            _VENDORFLAG = 1
        Else
            _VENDORFLAG = 0
        End If
        If ckbPublisher.Checked = True Then
            _PUBLISHERFLAG = 1
        Else
            _PUBLISHERFLAG = 0
        End If
        If ckbDoner.Checked = True Then
            _DONERFLAG = 1
        Else
            _DONERFLAG = 0
        End If
        If ckbBookShop.Checked = True Then
            _BOOKSHOPFLAG = 1
        Else
            _BOOKSHOPFLAG = 0
        End If
        If ckbEDB.Checked = True Then
            _EDBFLAG = 1
        Else
            _EDBFLAG = 0
        End If
        Dim DC As New BelsaVik.Database.DbExecute
        With DC
            If .OpenConn Then
                ' Both inserts share m_tran, so either both rows are stored or neither is.
                Dim oCmd = DC.Conn.CreateCommand, m_tran = DC.Conn.BeginTransaction
                oCmd.Transaction = m_tran
                Try
                    ' The table stays locked until commit or rollback, so saves made at the same
                    ' time run one after another and each computes its own VDID.
                    oCmd.CommandText = "LOCK TABLE LIB_ACQVENDOR IN EXCLUSIVE MODE"
                    oCmd.ExecuteNonQuery()
                    strSQL = "insert into lib_acqvendor(VDID,VDNAMETH, VDNAMEENG, VDADDRTH"
                    strSQL &= " ,VDADDRENG, VDPROVINCE, VDCOUNTRY, VDPOSTCODE, VDTEL, VDFAX"
                    strSQL &= " , VDUSERNAME, VDPASSWORD, VDLICENSE, VDMAIL, VDREGDATE, VDWEBSITE"
                    strSQL &= " , VDCONTACTLANG, VENDORFLAG, PUBLISHERFLAG, DONERFLAG, BOOKSHOPFLAG, VDCODE, VDCONTECTPERSON,EDBFLAG)"
                    strSQL &= " values("
                    ' The new key is one more than the current maximum, or 1 on an empty table.
                    ' The _VDID set by the worker is not used here.
                    strSQL &= " (select nvl(max(vdid),0)+1 from lib_acqvendor)"
                    strSQL &= ",:vdnameth"
                    strSQL &= ",:vdnameeng"
                    strSQL &= ",:vdaddrth"
                    strSQL &= ",:vdaddreng"
                    strSQL &= ",:vdprovince"
                    strSQL &= ",:vdcountry"
                    strSQL &= ",:vdpostcode"
                    strSQL &= ",:vdtel"
                    strSQL &= ",:vdfax"
                    strSQL &= ",:vdusername"
                    strSQL &= ",:vdpassword"
                    strSQL &= ",:vdlicense"
                    strSQL &= ",:vdmail"
                    strSQL &= ",:vdregdate"
                    strSQL &= ",:vdwebsite"
                    strSQL &= ",:vdcontactlang"
                    strSQL &= "," & _VENDORFLAG
                    strSQL &= "," & _PUBLISHERFLAG
                    strSQL &= "," & _DONERFLAG
                    strSQL &= "," & _BOOKSHOPFLAG
                    strSQL &= ",:vdcode"
                    strSQL &= ",:vdcontectperson"
                    strSQL &= "," & _EDBFLAG
                    ' RETURNING hands the computed key back through :tempid so the history row can
                    ' reference it.
                    strSQL &= ") returning vdid into :tempid"

                    strTempid = ""
                    ' Oracle's managed provider binds by position unless BindByName is set. These
                    ' additions therefore follow the order of the placeholders in the SQL, and
                    ' adding or moving a column means changing both lists together.
                    oCmd.Parameters.Clear()
                    oCmd.Parameters.Add(":vdnameth", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDNAMETH
                    oCmd.Parameters.Add(":vdnameeng", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDNAMEENG
                    oCmd.Parameters.Add(":vdaddrth", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDADDRTH
                    oCmd.Parameters.Add(":vdaddreng", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDADDRENG
                    oCmd.Parameters.Add(":vdprovince", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDPROVINCE
                    oCmd.Parameters.Add(":vdcountry", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDCOUNTRY
                    oCmd.Parameters.Add(":vdpostcode", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDPOSTCODE
                    oCmd.Parameters.Add(":vdtel", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDTEL
                    oCmd.Parameters.Add(":vdfax", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDFAX
                    oCmd.Parameters.Add(":vdusername", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDUSERNAME
                    oCmd.Parameters.Add(":vdpassword", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDPASSWORD
                    oCmd.Parameters.Add(":vdlicense", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDLICENSE
                    oCmd.Parameters.Add(":vdmail", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDMAIL
                    oCmd.Parameters.Add(":vdregdate", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDREGDATE
                    oCmd.Parameters.Add(":vdwebsite", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDWEBSITE
                    oCmd.Parameters.Add(":vdcontactlang", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDCONTACTLANG
                    oCmd.Parameters.Add(":vdcode", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDCODE
                    oCmd.Parameters.Add(":vdcontectperson", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = _VDCONTECTPERSON
                    oCmd.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()

                    ' The returned key as text. It is pasted into the history insert without
                    ' quotes because the column is numeric.
                    strTempid = oCmd.Parameters(":tempid").Value.ToString
                    oCmd.Parameters.Clear()

                    ' CRTYPEID is fixed at 1. OFFICERID is the current user, and the date and time
                    ' are the form's registration date and the server time read at the start of
                    ' this call.
                    strSQL = "INSERT INTO LIB_ACQVENDORHISTORY(VDID,OFFICERID,CRTYPEID,CREATEDATE,CREATETIME)"
                    strSQL &= " VALUES("
                    strSQL &= strTempid & ""
                    strSQL &= "," & BelsaVik.Member.Users.UserID
                    strSQL &= ",1"
                    strSQL &= ",'" & _VDREGDATE & "'"
                    strSQL &= ",'" & currTime & "'"
                    strSQL &= ")"

                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()

                    m_tran.Commit()

                    DC.CloseConn()

                    Return True
                Catch ex As Exception
                    m_tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    DC.CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Variant of Cancel for .xls only. It counts every row that is not complete as cancelled,
    ''' always gives the abort file a .xls name, and then writes it through callExcel.
    ''' </summary>
    Private Sub Cancels()
        If TypeFile = ".xls" Then
            countCancel = rowsCount - countComplete
            FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortImportVendor" & _CREATEDATE & ".xls"

            dgv.Rows.Clear()
            dgv.Rows.Add(New String() {getMessage("- คุณได้ยกเลิกการนำเข้าข้อมูลส่วนที่เหลือ")})
            dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Red

            dgv.Rows.Add(New String() {getMessage("- ข้อมูลที่เหลือจากการนำเข้าบันทึกไว้ที่ {0}", FileName2)})
            dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue

            dgv.Rows.Add(New String() {getMessage("- โปรดรอสักครู่...")})
            dgv.Rows(2).DefaultCellStyle.ForeColor = Color.Blue
            dgv.CurrentRow.Selected = False

            callExcel()
        End If



    End Sub
    ''' <summary>
    ''' Starts a fresh Excel instance, reduces the new workbook to one sheet named sheet1, fills it
    ''' with the leftover rows, saves it to FileName2 and then releases Excel. Cancel or Cancels
    ''' must set FileName2 before this runs.
    ''' </summary>
    Private Sub callExcel()
        oexcel = CreateObject("Excel.Application")

        obook = oexcel.Workbooks.Add(Reflection.Missing.Value)

        oexcel.Application.DisplayAlerts = True

        'Delete overhead sheets and create an worksheet object

        Dim mysheets As Integer = oexcel.Application.Sheets.Count

        If mysheets > 1 Then

            ' Alerts are turned off so that deleting sheets raises no confirmation dialog.
            oexcel.Application.DisplayAlerts = False

            Dim ii As Integer = mysheets
            While ii > 1

                oexcel.Application.Sheets(ii).delete()

                ' The count is re-read after each delete, so the loop stops when one sheet
                ' remains.
                ii = oexcel.Application.Sheets.Count
            End While

        End If

        osheet = oexcel.Worksheets(1)

        ' Same sheet name that OpenExcel queries with [sheet1$], so the saved file can be imported
        ' again.
        osheet.Name = "sheet1"

        Generate_Sheet()


        obook.SaveAs(FileName2)

        EndImport()
    End Sub

    ''' <summary>
    ''' Writes a header row with the column names the worker reads, then one sheet row per leftover
    ''' record. The start index skips countComplete plus countError rows; repeats are not part of
    ''' that offset. Example: 10 rows with 3 complete and 1 error gives i from 5 to 10, which is six
    ''' sheet rows starting at row 2.
    ''' </summary>
    Public Sub Generate_Sheet()
        osheet.Range("A1").Value = "NAMETHAI"
        osheet.Range("B1").Value = "NAMEENG"
        osheet.Range("C1").Value = "VENDORCODE"
        osheet.Range("D1").Value = "LICENSE"
        osheet.Range("E1").Value = "CONTACTNAME"
        osheet.Range("F1").Value = "ADDRTHAI"
        osheet.Range("G1").Value = "PROVINCE"
        osheet.Range("H1").Value = "POSTCODE"
        osheet.Range("I1").Value = "ADDRENG"
        osheet.Range("J1").Value = "TEL"
        osheet.Range("K1").Value = "FAX"
        osheet.Range("L1").Value = "EMAIL"
        osheet.Range("M1").Value = "WEBSITE"
        For i = countComplete + countError + 1 To rowsCount
            eRow = eRow + 1
            writeExcel(eRow, i)
        Next


    End Sub
    ''' <summary>
    ''' Parameter i serves as both the sheet row and the rDT row index; count is not read. The
    ''' leading apostrophe makes Excel store each value as text, which keeps leading zeros in codes
    ''' and phone numbers. A failure shows code 06.formID.2.1, and the next call still runs.
    ''' </summary>
    Sub writeExcel(ByVal i As Integer, ByVal count As Integer)
        Try
            With rDT
                osheet.Range("A" & i).Value = "'" & .Rows(i).Item("NAMETHAI").ToString
                osheet.Range("B" & i).Value = "'" & .Rows(i).Item("NAMEENG").ToString
                osheet.Range("C" & i).Value = "'" & .Rows(i).Item("VENDORCODE").ToString
                osheet.Range("D" & i).Value = "'" & .Rows(i).Item("LICENSE").ToString
                osheet.Range("E" & i).Value = "'" & .Rows(i).Item("CONTACTNAME").ToString
                osheet.Range("F" & i).Value = "'" & .Rows(i).Item("ADDRTHAI").ToString
                osheet.Range("G" & i).Value = "'" & .Rows(i).Item("PROVINCE").ToString
                osheet.Range("H" & i).Value = "'" & .Rows(i).Item("POSTCODE").ToString
                osheet.Range("I" & i).Value = "'" & .Rows(i).Item("ADDRENG").ToString
                osheet.Range("J" & i).Value = "'" & .Rows(i).Item("TEL").ToString
                osheet.Range("K" & i).Value = "'" & .Rows(i).Item("FAX").ToString
                osheet.Range("L" & i).Value = "'" & .Rows(i).Item("EMAIL").ToString
                osheet.Range("M" & i).Value = "'" & .Rows(i).Item("WEBSITE").ToString

            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Fills rDT and rowsCount from the chosen file. Both Excel types read every row of a sheet
    ''' named sheet1 through OLE DB, with the first row giving the column names: .xls uses the Jet
    ''' provider and .xlsx the ACE provider. Any failure only shows a warning, so the caller carries
    ''' on with whatever rDT held before.
    ''' </summary>
    Private Sub OpenExcel(ByVal filePath As String, ByVal type As String)
        Try
            Dim connectionString As String = ""
            Select Case type
                Case ".xls"
                    connectionString = "provider=Microsoft.Jet.OLEDB.4.0; data source='" & filePath & " ';Extended Properties=Excel 8.0;"
                    Dim oConnection = New OleDbConnection(connectionString),
                 oCommand = New OleDbCommand("select * from [sheet1$]", oConnection),
                 oAdapter = New OleDbDataAdapter(oCommand)
                    rDT = New DataTable
                    oConnection.Open()
                    oAdapter.Fill(rDT)
                    rowsCount = rDT.Rows.Count

                    ' EndImport quits the Excel instance that Import created. The .csv branch does
                    ' not call it.
                    EndImport()

                Case ".xlsx"
                    connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='" & filePath & " ';Extended Properties=Excel 8.0;"
                    Dim oConnection = New OleDbConnection(connectionString),
                 oCommand = New OleDbCommand("select * from [sheet1$]", oConnection),
                 oAdapter = New OleDbDataAdapter(oCommand)
                    rDT = New DataTable
                    oConnection.Open()
                    oAdapter.Fill(rDT)
                    rowsCount = rDT.Rows.Count

                    EndImport()

                Case ".csv"
                    rDT = New DataTable
                    rDT = ReadCSV(filePath)
                    rowsCount = rDT.Rows.Count
            End Select

        Catch ex As Exception
            MessageBox.Show("Can not open file.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's reference. Setting obj to Nothing changes only
    ''' this local copy, so the caller's field still points at the released object. Errors are
    ''' swallowed, and the forced collection runs either way.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)

        Try

            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)

            obj = Nothing

        Catch ex As Exception

            obj = Nothing

        Finally

            GC.Collect()

        End Try

    End Sub


    ''' <summary>
    ''' Quits Excel and releases the sheet, workbook and application. It runs after a workbook is
    ''' loaded, when osheet and obook may never have been set, and after the abort file is saved.
    ''' releaseObject absorbs its own errors, so only a failing Quit shows the message here.
    ''' </summary>
    Private Sub EndImport()
        Try
            oexcel.Quit()

            releaseObject(osheet)
            releaseObject(obook)
            releaseObject(oexcel)
        Catch ex As Exception

            MessageBox.Show(getMessage("ไม่สามารถบันทึกรายการที่ผิดพลาดได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Checks the extension and that the file exists, loads the rows, shows the status lines and
    ''' then starts the worker. OpenExcel is given FileName while the existence check uses
    ''' txtFile.Text; btnOpen keeps the two equal.
    ''' </summary>
    Private Sub Import()
        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                ' An Excel instance is started for every accepted type, including .csv.
                oexcel = CreateObject("Excel.Application")


                '============== Open File Excel ==============
                With New IO.FileInfo(txtFile.Text)
                    If Not .Exists Then
                        Application.DoEvents()
                        MessageBox.Show(getMessage("ไม่พบไฟล์ {0} ", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End With

                OpenExcel(FileName, TypeFile)


                dgv.Rows.Clear()
                dgv.Rows.Add(New String() {getMessage("- กำลังอ่านข้อมูลจาก {0} ", txtFile.Text)})
                dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

                dgv.Rows.Add(New String() {getMessage("- โปรดรอสักครู่...")})
                dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
                dgv.CurrentRow.Selected = False

                Application.DoEvents()

                ' RunWorkerAsync throws if the worker is still busy, and the Catch below turns
                ' that into code 06.formID.3.1.
                bgWorker.RunWorkerAsync()
            Else
                MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the abort status lines, then writes the unprocessed rows to a workbook named after the
    ''' creation date and given the source file's own extension. It runs on the UI thread right
    ''' after CancelAsync, while the worker may still be finishing a row, so the counters it reads
    ''' can be one row behind.
    ''' </summary>
    Private Sub Cancel()
        FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortImportVendor" & _CREATEDATE & TypeFile

        dgv.Rows.Clear()
        dgv.Rows.Add(New String() {getMessage("- คุณได้ยกเลิกการนำเข้าข้อมูลส่วนที่เหลือ")})
        dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Red

        dgv.Rows.Add(New String() {getMessage("- ข้อมูลที่เหลือจากการนำเข้าบันทึกไว้ที่ {0} ", FileName2)})
        dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue

        dgv.Rows.Add(New String() {getMessage("- โปรดรอสักครู่...")})
        dgv.Rows(2).DefaultCellStyle.ForeColor = Color.Blue
        dgv.CurrentRow.Selected = False


        callExcel()

    End Sub

    ''' <summary>
    ''' Takes the UTF-16 bytes of SourceData, decodes them as the encoding named by CharSet and
    ''' re-encodes them as UTF-8. An unknown CharSet name makes GetEncoding throw.
    ''' </summary>
    Public Function EncodeString(ByRef SourceData As String, ByRef CharSet As String) As Byte()
        Dim StartByte() As Byte = System.Text.UnicodeEncoding.Unicode.GetBytes(SourceData)

        Dim SourceEncoding As Encoding = Encoding.GetEncoding(CharSet)

        Dim SaveByte() As Byte = Encoding.Convert(SourceEncoding, Encoding.UTF8, StartByte)
        Return (SaveByte)
    End Function

    ''' <summary>
    ''' Reads the whole file with Windows code page 874. The first line's comma-separated names
    ''' become the columns, and each following line becomes a row. Values must not contain commas,
    ''' because every comma splits a field. Reading stops at a line that is exactly one space once
    ''' carriage returns are removed.
    ''' </summary>
    Private Function ReadCSV(ByVal path As String) As DataTable
        Try
            Dim r As New StreamReader(path, System.Text.Encoding.GetEncoding(874))
            Dim result As String = r.ReadToEnd
            r.Close()
            r.Dispose()

            ' Splitting on LF alone leaves a CR at the end of each CRLF line; it is removed row by
            ' row below.
            Dim rows As String() = result.Split(New Char() {ControlChars.Lf})
            Dim tb As New DataTable
            Dim columns As String() = rows(0).Split(",")
            'Add column to the datatable
            For Each col In columns
                tb.Columns.Add(col.ToString)
            Next
            'Add data
            Dim str As String = ""
            Dim dr As DataRow
            For Each row As String In rows
                dr = tb.NewRow
                str = row.Replace(Convert.ToString(Chr(13)), "")
                If str = " " Then
                    Exit For
                Else
                    ' A line with more fields than there are columns makes the ItemArray
                    ' assignment throw, and the exception is rethrown to OpenExcel.
                    dr.ItemArray = str.Split(New Char() {","})
                    tb.Rows.Add(dr)
                End If
            Next
            ' The header line went through the loop like any other line, so it is removed here to
            ' keep it from being imported.
            tb.Rows(0).Delete()  'Delete the first row from the datatable (column header)
            Return tb
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Stores the chosen path in FileName and txtFile and sets TypeFile to the lower-case
    ''' extension, so .XLS and .xls are treated alike. Preview and Import are enabled only when a
    ''' path is set.
    ''' </summary>
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        With OpenFileDialog1
            .Filter = "(Excel File)*.xls|*.xls|(Excel File)*.xlsx|*.xlsx|(CSV File)*.csv|*.csv"
            If .ShowDialog() = DialogResult.OK Then
                FileName = .FileName
                txtFile.Text = FileName
            End If
        End With


        If txtFile.Text <> "" Then
            TypeFile = IO.Path.GetExtension(txtFile.Text)
            TypeFile = TypeFile.ToLower()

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

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click

    End Sub

    ''' <summary>
    ''' Import stays disabled for the run and is re-enabled by RunWorkerCompleted. Cancel is enabled
    ''' here even when Import returns early without starting the worker.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        btnImport.Enabled = False
        Import()
        btnCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Processes rows 0 to rowsCount-1 on the worker thread. For each row it cleans the fields with
    ''' ReTextToInsert into the shared underscore fields and applies defaults. It then classifies
    ''' the row as an error (blank Thai name), a repeat (Thai name, or else English name, already
    ''' stored) or new, and inserts only new rows.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        ' Any exception ends the loop and is swallowed, so RunWorkerCompleted sees no error and
        ' reports Done even for a partial run.
        Try
            Dim rDT1 As DataTable = rDT
            For i As Integer = 0 To rowsCount - 1
                ' Checked only between rows, so a row already started is still saved after Cancel
                ' is pressed.
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit For
                End If
                Dim isRepeat As Boolean = False
                ' Generated for every row, but Insert_Vendor takes the key from its own subquery.
                _VDID = objResource.GenVendorID()
                _VDNAMETH = objClass.ReTextToInsert(rDT1.Rows(i).Item("NAMETHAI").ToString)
                _VDNAMEENG = objClass.ReTextToInsert(rDT1.Rows(i).Item("NAMEENG").ToString)
                _VDLICENSE = objClass.ReTextToInsert(rDT1.Rows(i).Item("LICENSE").ToString)
                _VDCONTECTPERSON = objClass.ReTextToInsert(rDT1.Rows(i).Item("CONTACTNAME").ToString)
                If _VDCONTECTPERSON = "" Then
                    _VDCONTECTPERSON = "คุณ"
                End If
                _VDCODE = objClass.ReTextToInsert(rDT1.Rows(i).Item("VENDORCODE").ToString)
                If _VDCODE = "" Then
                    ' A blank vendor code is replaced by one from GenVendorCode.
                    _VDCODE = objResource.GenVendorCode
                End If
                _VDADDRTH = objClass.ReTextToInsert(rDT1.Rows(i).Item("ADDRTHAI").ToString)
                ' GetProvinceID turns the province text into an ID. When that yields an empty
                ' string, the fixed value 10 is used.
                _VDPROVINCE = objClass.GetProvinceID(objClass.ReTextToInsert(rDT1.Rows(i).Item("PROVINCE").ToString))
                If _VDPROVINCE = "" Then
                    _VDPROVINCE = "10"
                End If
                _VDPOSTCODE = objClass.ReTextToInsert(rDT1.Rows(i).Item("POSTCODE").ToString)
                _VDADDRENG = objClass.ReTextToInsert(rDT1.Rows(i).Item("ADDRENG").ToString)
                _VDTEL = objClass.ReTextToInsert(rDT1.Rows(i).Item("TEL").ToString)
                _VDFAX = objClass.ReTextToInsert(rDT1.Rows(i).Item("FAX").ToString)
                _VDMAIL = objClass.ReTextToInsert(rDT1.Rows(i).Item("EMAIL").ToString)
                _VDWEBSITE = objClass.ReTextToInsert(rDT1.Rows(i).Item("WEBSITE").ToString)
                _VDCONTACTLANG = "tha"
                ' The checks run in order and only the first match counts, so no row is counted
                ' twice.
                If _VDNAMETH = "" Then
                    countError += 1
                ElseIf objResource.Check_VendorRepeat("vdnameth", _VDNAMETH) Then
                    countRepeat += 1
                    isRepeat = True
                ElseIf objResource.Check_VendorRepeat("vdnameeng", _VDNAMEENG) Then
                    countRepeat += 1
                    isRepeat = True
                End If
                If _VDNAMETH <> "" Then
                    If Not isRepeat Then
                        ' A False result adds to no counter. Such a row is left out of the
                        ' progress figure and is counted as cancelled at completion.
                        If Insert_Vendor() Then
                            countComplete += 1
                        End If
                    End If
                End If
                ' Percent of settled rows. The / operator yields a Double, which is rounded when
                ' passed as the Integer percentage. Example: 1 settled row of 3 gives 33.33,
                ' reported as 33; 2 of 3 gives 66.67, reported as 67.
                bgWorker.ReportProgress((((countComplete + countError + countRepeat) * 100) / rowsCount))

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It refreshes the bar from the event argument but takes the totals
    ''' from the shared counters.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString + "%"
        ProgressBar1.Value = e.ProgressPercentage
        txtlooptotal.Text = Format(rowsCount, "###,###,##0")

        txtloop1.Text = Format(countComplete, "###,###,##0")
        txtloop2.Text = Format(countError, "###,###,##0")
        txtloopRepeat.Text = Format(countRepeat, "###,###,##0")

    End Sub

    ''' <summary>
    ''' Shows the outcome and derives the cancelled count as the rows not settled. Example: 10 rows
    ''' with 4 complete, 1 error and 2 repeats gives 3.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If (e.Cancelled = True) Then
            lblPercent.Text = "Canceled!"
        ElseIf (e.Error IsNot Nothing) Then
            lblPercent.Text = "Error: " & e.Error.Message
        Else
            lblPercent.Text = "Done!"
            dgv.Rows.Clear()
            dgv.Rows.Add(New String() {getMessage("- นำข้อมูลตัวแทนจำหน่ายเข้าระบบเสร็จแล้ว")})
            dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
            dgv.CurrentRow.Selected = False

        End If

        btnImport.Enabled = True
        countCancel = rowsCount - (countComplete + countError + countRepeat)
        txtloop3.Text = Format(countCancel, "###,###,##0")

    End Sub

    ''' <summary>
    ''' Does nothing unless the worker was set up to support cancellation. Cancel writes the abort
    ''' file straight away rather than waiting for the worker to stop.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If bgWorker.WorkerSupportsCancellation Then
            bgWorker.CancelAsync()
            btnImport.Enabled = False
            Cancel()

        End If
    End Sub

    ''' <summary>
    ''' Stops and disposes the worker, and always reports OK to whatever code showed this form.
    ''' </summary>
    Private Sub FrmImportVendor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.bgWorker.CancelAsync()
        Me.bgWorker.Dispose()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Opens the file-type selection form for vendors; its dialog result is not used here.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim frm As New FrmSelectFileType("vendor")

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If

    End Sub
End Class
