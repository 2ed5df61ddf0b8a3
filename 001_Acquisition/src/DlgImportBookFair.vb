' Imports a spreadsheet or CSV list of book-fair purchases into the acquisition tables and charges
' the total to a chosen budget. Opening a file loads it into rDT, through OLE DB for Excel or
' ReadCSV for CSV, and totals NET PRICE × QUANTITY into sumprice; Preview lets the user edit that
' table, and Budget compares the chosen balance with sumprice. Import creates one LIB_ACQBOOKFAIR
' header and starts bgWorker, whose DoWork copies each row into the shared class-level fields and
' then calls Insert_AcqItem, which reads those same fields. A row's fields must therefore all be
' set before that call. Cancel writes the rows not yet processed into a new workbook through Excel
' interop.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Book
Imports BelsaVik.LocalSettings
Imports BelsaVik.Dates
Imports System.IO
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb

''' <summary>
''' Budget choices are exposed as public properties so that the caller can read them after the form
''' closes, because FormClosing always sets DialogResult to OK.
''' </summary>
Public Class DlgImportBookFair
    Inherits _inheritForm

    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, such as
    ''' "06.&lt;formID&gt;.1.1".
    ''' </summary>
    Dim formID As Integer = _FrmImportItem
    Dim FileOpen As FileStream
    Dim FileRead As StreamReader
    Dim FileWrite As StreamWriter
    ''' <summary>
    ''' Excel interop objects shared by callExcel, Generate_Sheet and writeExcel; EndImport quits
    ''' and releases them.
    ''' </summary>
    Dim oexcel As Excel.Application
    Dim obook As Excel.Workbook
    Dim osheet As Excel.Worksheet
    Dim FileName As String
    Dim FileName2 As String
    Dim TypeFile As String
    ''' <summary>
    ''' Holds the imported rows. OpenExcel and the preview dialog replace it, and DoWork and
    ''' writeExcel read it by row index, so row order must not change between loading and
    ''' cancelling.
    ''' </summary>
    Dim rDT As New DataTable
    ''' <summary>
    ''' Server date read once when the form is created; it is used for the examine date and for the
    ''' name of the file that receives the aborted rows.
    ''' </summary>
    Dim _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Dim rowsCount As Integer = 0

    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objSuggestion As New AcqSuggestionClass
    Dim objItem As New AcqMgnItem
    Dim objPolicy As New Policy
    Dim objBF As New BookFair

    Dim strSQL As String = ""
    ''' <summary>
    ''' countComplete + countError is the number of rows processed so far, in file order;
    ''' Generate_Sheet starts copying rows from that index.
    ''' </summary>
    Dim countComplete As Integer = 0
    Dim countError As Integer = 0
    Dim countCancel As Integer = 0
    ''' <summary>
    ''' Last sheet row written by Generate_Sheet; it starts at 1 (the header) and is incremented
    ''' before each write, so the first data row goes to row 2.
    ''' </summary>
    Dim eRow As Integer = 1
    ''' <summary>
    ''' DoWork fills these from the repeat check. An empty _rACQBIBID makes Insert_AcqItem insert a
    ''' new LIB_ACQBIB row; otherwise it reuses that id.
    ''' </summary>
    Dim _BIBID As String = ""
    Dim _rACQBIBID As String = ""
    Dim _MATTYPEID As String = ""
    Dim _BudgetID As String = ""
    ''' <summary>
    ''' Process id written into each new LIB_ACQITEM row; Insert_AcqItem changes it to 602 once
    ''' addItem succeeds.
    ''' </summary>
    Dim _PROCESSID As Integer = 2
    Dim _ACQITEMID As String = ""
    Dim _TITLE As String = ""
    Dim _AUTHOR As String = ""
    Dim _ISBN As String = ""
    Dim _YEAR As String = ""
    Dim _EDITION As String = ""
    Dim _PUBLISHERID As String = ""
    Dim PUBLISHER As String = ""
    Dim _LANGCODE As String = ""
    Dim _REASON As String = ""
    Dim _PRIOID As String = ""
    Dim _PATRONID As String = ""
    Dim _UNIT As String = ""
    ''' <summary>
    ''' Default origin; DoWork overwrites it with "BF" for every row before Insert_AcqItem runs.
    ''' </summary>
    Dim _ORIGIN As String = "IMP"
    Dim _ORIGINID As Integer = 0
    Dim _APPROVEFLAG As Integer = 0
    Dim _EXAMINEFLAG As Integer = 0
    Dim _PRICE As String = ""
    Dim _LOCATIONID As String = ""
    Dim _ITEMSTATUS As Integer = 0
    Dim _OFFICERID As String = Member.Users.UserID
    Dim _CRTYPEID As Integer = 2
    Dim _CREATETIME As String = ""
    ''' <summary>
    ''' Number of LIB_ACQITEM rows that Insert_AcqItem creates for the current spreadsheet row.
    ''' </summary>
    Dim _Quantity As Integer = 0
    Dim Quantity As String = ""
    Dim _ACQBIBID As String = ""
    Dim _REPEATNOTE As String = ""
    Dim _NETPRICE As String = ""
    Dim _DISCOUNT As String = ""
    Dim _VDID As String = ""
    Dim totalBF As Double
    Dim count1 As Integer = 0
    Dim count2 As Integer = 0
    Dim count3 As Integer = 0
    Dim count4 As Integer = 0
    Dim count As Integer = 0
    ''' <summary>
    ''' Never assigned here, so it keeps its default of 0 (book), which is the only branch in DoWork
    ''' that has code.
    ''' </summary>
    Dim _type As ImportType
    Enum ImportType
        book = 0
        serial = 1
        compliment = 2
    End Enum
    ''' <summary>
    ''' These are set by btnBudget. b_total is the running net total of the current import;
    ''' btnImport resets it, and Insert_AcqItem adds to it and writes it into
    ''' LIB_ACQBOOKFAIR.AMOUNT.
    ''' </summary>
    Dim b_budgetid As String = ""
    Dim b_upid As String = ""
    Dim b_unitid As String = ""
    Dim b_total As Double = 0.0
    Dim b_unitname As String = ""
    Dim checkBibID As String
    Dim checkRepeat As Boolean
    Dim checkRepeatNote As String
    Dim checkSLID As String
    ''' <summary>
    ''' Sum over rows of NET PRICE × QUANTITY; for example, 2 copies at 150 and 1 at 300 give 600.
    ''' btnImport compares it with the balance and posts it to the budget.
    ''' </summary>
    Dim sumprice As Double = 0.0
    ''' <summary>
    ''' Id of the header row created by btnImport; Insert_AcqItem looks it up again inside its own
    ''' transaction.
    ''' </summary>
    Dim _BFID As String = ""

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
    ''' Reloads the file, shows it in FrmBookFairPreview and keeps the dialog's table whether the
    ''' dialog returns OK or not. sumprice is then recomputed so that budget checks use the edited
    ''' rows.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        If txtFile.Text = "" Then
            MessageBox.Show(Me.getMessage("เลือก File ที่คุณต้องการนำเข้าข้อมูลรายการทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFile.Focus()
            Exit Sub
        End If

        If txtFile.Text <> "" Then
            TypeFile = Path.GetExtension(txtFile.Text)
            TypeFile = TypeFile.ToLower
        End If


        If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
            oexcel = CreateObject("Excel.Application")
            EndImport()
            Dim fi As New FileInfo(txtFile.Text)
            If Not fi.Exists Then
                Application.DoEvents()
                MessageBox.Show(Me.getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else

                ' The file is read from FileName, which btnOpen set, while the existence check
                ' above uses txtFile.Text.
                OpenExcel(FileName, TypeFile)
                Dim d As New FrmBookFairPreview(rDT)
                If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rDT = New DataTable
                    rDT = d._resourceDT
                    rowsCount = rDT.Rows.Count

                Else
                    rDT = New DataTable
                    rDT = d._resourceDT
                    rowsCount = rDT.Rows.Count
                End If
                sumprice = 0.0
                For Each r As DataRow In rDT.Rows
                    ' CDbl throws on an empty or non-numeric NET PRICE, but Val turns a
                    ' non-numeric QUANTITY into 0; for example, "120" and "3" add 360.
                    sumprice += CDbl(r("NET PRICE").ToString) * Val(r("QUANTITY").ToString)
                Next
            End If
        Else
            MessageBox.Show(Me.getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Loads sheet "sheet1" of an .xls file (Jet 4.0) or an .xlsx file (ACE 12.0 with HDR=YES, so
    ''' the first row supplies the column names), or a CSV file through ReadCSV. It then totals
    ''' sumprice. Any failure, such as a missing sheet or a non-numeric NET PRICE, ends in a single
    ''' message box, and rDT and sumprice keep whatever was reached at that point.
    ''' </summary>
    Private Sub OpenExcel(ByVal filePath As String, ByVal type As String)
        Try
            Dim CnStr As String = ""
            Select Case type
                Case ".xls"
                    CnStr = "provider=Microsoft.Jet.OLEDB.4.0; data source='" + filePath + " ';" + "Extended Properties=Excel 8.0;"
                    Dim ExcelConn As OleDbConnection = New OleDbConnection(CnStr)
                    Dim ExcelComm As OleDbCommand = New OleDbCommand("select * from [sheet1$]", ExcelConn)
                    Dim da2 As New OleDbDataAdapter(ExcelComm)
                    rDT = New DataTable
                    ExcelConn.Open()
                    da2.Fill(rDT)
                    ExcelConn.Close()
                    rowsCount = rDT.Rows.Count

                    ' Releases any Excel interop objects left from an earlier run; the OLE DB read
                    ' itself does not use them.
                    EndImport()
                Case ".xlsx"
                    CnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='" + filePath + " ';" + "Extended Properties=""Excel 12.0 Xml;HDR=YES"";"
                    Dim ExcelConn As OleDbConnection = New OleDbConnection(CnStr)
                    Dim ExcelComm As OleDbCommand = New OleDbCommand("select * from [sheet1$]", ExcelConn)
                    Dim da3 As New OleDbDataAdapter(ExcelComm)
                    rDT = New DataTable
                    ExcelConn.Open()
                    da3.Fill(rDT)
                    ExcelConn.Close()
                    rowsCount = rDT.Rows.Count

                    EndImport()
                Case ".csv"
                    rDT = New DataTable
                    rDT = ReadCSV(filePath)
                    rowsCount = rDT.Rows.Count
            End Select
            sumprice = 0.0
            For Each r As DataRow In rDT.Rows
                sumprice += CDbl(r("NET PRICE").ToString) * Val(r("QUANTITY").ToString)
            Next
        Catch ex As Exception
            MessageBox.Show("Can not open file.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the file as soon as one is picked, so that sumprice is ready before a budget is
    ''' chosen. If the dialog is cancelled, OpenExcel runs again with the previous FileName and
    ''' TypeFile.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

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

            OpenExcel(FileName, TypeFile)

            ' The Preview and Import buttons depend only on whether a path is present, not on
            ' whether the load succeeded.
            If txtFile.Text = "" Then
                btnPreview.Enabled = False
                btnImport.Enabled = False
                btnCancel.Enabled = False
            Else
                btnPreview.Enabled = True
                btnImport.Enabled = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Checks the extension and that the file exists, shows "please wait" lines in dgv, and starts
    ''' bgWorker. It returns True as soon as the worker starts, not when the import finishes.
    ''' RunWorkerAsync on a busy worker throws, which makes this return False.
    ''' </summary>
    Private Function ImportBook() As Boolean
        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                oexcel = CreateObject("Excel.Application")
                EndImport()

                Dim fi As New FileInfo(txtFile.Text)
                If Not fi.Exists Then
                    Application.DoEvents()
                    MessageBox.Show(Me.getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else

                    dgv.Rows.Clear()
                    dgv.Rows.Add(Me.getMessage("- กำลังอ่านข้อมูลจาก {0}", txtFile.Text))
                    dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
                    dgv.Rows.Add(Me.getMessage("- โปรดรอสักครู่..."))
                    dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
                    dgv.CurrentRow.Selected = False
                    Application.DoEvents()

                    bgWorker.RunWorkerAsync()
                    Return True

                End If
            Else
                MessageBox.Show(Me.getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the priority whose weight is 0, or "" when the query fails; Insert_AcqItem writes it
    ''' unquoted into PRIOID.
    ''' </summary>
    Private Function GetPrioID() As String
        Try
            Dim prioid As String = ""
            Dim strSQL As String = ""
            strSQL = "select prioid from lib_acqprio where weight=0"
            Dim db As New BelsaVik.Database.DbExecute
            prioid = db.GetResult(strSQL)
            Return prioid
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Writes one spreadsheet row, taking all its values from the class fields that DoWork just
    ''' set, in a single Oracle transaction. It first reuses or creates the LIB_ACQBIB row. For each
    ''' copy it then adds an item, its history, the book-fair link, a catalogue item through
    ''' addItem, and an examine record. Finally it updates the header amount, commits, and builds
    ''' the index after the commit. It returns False after a rollback, and also when the connection
    ''' cannot be opened, because the function then ends without a Return.
    ''' </summary>
    Private Function Insert_AcqItem() As Boolean
        Dim BFID As String = ""
        Dim strSQL As String = ""
        Dim checkDuplicate As Boolean = False
        Dim _addDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1")
        Dim _addDate2 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd")
        ' The "yyyyMMdd hh24miss" result is split at the space into a date part, Time(0), and a
        ' time part, Time(1), for addItem.
        Dim Time() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim prioid As String = GetPrioID()
        Dim objConn As New OracleConnection
        Dim db As New BelsaVik.Database.DbExecute
        If db.OpenConn(objConn) Then
            Dim cmd As OracleCommand = objConn.CreateCommand()
            Dim tran As OracleTransaction = objConn.BeginTransaction()
            cmd.Transaction = tran

            Try
                ' Confirms that the header row exists; if none is found, BFID stays "" and the
                ' later statements that use it receive an empty value.
                strSQL = "SELECT BFID FROM LIB_ACQBOOKFAIR WHERE BFID=" & _BFID
                cmd.CommandText = strSQL
                Dim dr As OracleDataReader
                dr = cmd.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    BFID = dr("BFID").ToString
                End If
                dr.Close()

                If _rACQBIBID = "" Then
                    'Insert TitleInfo
                    strSQL = "INSERT INTO LIB_ACQBIB(acqbibid,TITLE,AUTHOR,ISBN,Year,EDITION,MATTYPEID,PUBLISHERID,BIBID"
                    strSQL += ",NEWBIBFLAG,LANGCODE"
                    strSQL += " ,PRIOID"
                    strSQL += " ,REASON,PATRONID"
                    strSQL += ",REPEATFLAG,REPEATNOTE)"
                    strSQL += " VALUES("
                    strSQL += "lib_acqbib_seq.nextval"
                    strSQL += ",'" & _TITLE & "'"
                    strSQL += ",'" & _AUTHOR & "'"
                    ' ISBN, year and edition are bound as parameters. Title and author are
                    ' concatenated, already passed through ReTextToInsert in DoWork.
                    strSQL += ",:p_isbn"
                    strSQL += ",:p_year"
                    strSQL += ",:p_edition"
                    strSQL += "," & _MATTYPEID
                    strSQL += "," & _PUBLISHERID
                    strSQL += ",'" & _BIBID & "'"
                    ' NEWBIBFLAG is 1 when the repeat check returned a catalogue bib id, and 0
                    ' otherwise.
                    If _BIBID <> "" Then
                        strSQL += ",1"
                    Else
                        strSQL += ",0"
                    End If

                    strSQL += ",'" & _LANGCODE & "'"
                    strSQL += "," & prioid
                    strSQL += ",'" & _REASON & "'"
                    strSQL += "," & _PATRONID
                    If checkRepeat = True Then
                        strSQL += ",1"
                    Else
                        strSQL += ",0"
                    End If
                    strSQL += ",'" & _REPEATNOTE & "'"
                    strSQL += ")"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_isbn", OracleDbType.Varchar2).Value = _ISBN
                    cmd.Parameters.Add("p_year", OracleDbType.Varchar2).Value = _YEAR
                    cmd.Parameters.Add("p_edition", OracleDbType.Varchar2).Value = _EDITION
                    cmd.ExecuteNonQuery()
                    ' The same command object is reused for every statement, so its parameters
                    ' must be cleared or they would carry over to the next one.
                    cmd.Parameters.Clear()

                    'Get Current ACQBIBID
                    strSQL = "SELECT lib_acqbib_seq.currval as ACQBIBID FROM dual"
                    cmd.CommandText = strSQL
                    dr = cmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        _ACQBIBID = dr("ACQBIBID").ToString
                    End If
                    dr.Close()
                Else
                    _ACQBIBID = _rACQBIBID
                End If

                ' One item per copy. For a quantity of 3, three items are inserted, each with the
                ' full unit price and net price. For a quantity of 0, no items are inserted, but
                ' AMOUNT is still updated and the transaction is committed.
                For i As Integer = 0 To _Quantity - 1
                    'Insert ACQITEM
                    strSQL = "INSERT INTO LIB_ACQITEM(acqitemid,ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID"
                    ' The UNIT and UPID columns are added only when they have values; the values
                    ' list below must add them in the same positions, or the columns and values
                    ' would shift.
                    If _UNIT <> "" Then
                        strSQL += ",UNIT"
                    End If
                    strSQL += ",ORIGIN"
                    If _BudgetID <> "" Then
                        strSQL += ",UPID"
                    End If

                    strSQL += ",PATRONID,VDID"

                    strSQL += ")"

                    strSQL += " VALUES("
                    strSQL += "lib_acqitem_seq.nextval"
                    strSQL += "," & _ACQBIBID
                    strSQL += ",:p_price"

                    If _NETPRICE = "" Then
                        _NETPRICE = _PRICE
                    End If
                    strSQL += ",:p_netprice"
                    strSQL += ",:p_discount"
                    strSQL += "," & _LOCATIONID
                    ' The literal 6 after the process id fills ACQTYPEID.
                    strSQL += "," & _PROCESSID & ",6"

                    If _UNIT <> "" Then
                        strSQL += ",:p_unit"
                    End If
                    strSQL += ",'" & _ORIGIN & "'"
                    If _BudgetID <> "" Then
                        strSQL += "," & _BudgetID
                    End If

                    strSQL += "," & _PATRONID
                    strSQL += "," & _VDID

                    strSQL += ")"
                    cmd.CommandText = strSQL
                    If _PRICE <> "" Then
                        cmd.Parameters.Add("p_price", OracleDbType.Varchar2).Value = _PRICE
                    Else
                        cmd.Parameters.Add("p_price", OracleDbType.Varchar2).Value = "0"
                    End If
                    If _NETPRICE <> "" Then
                        cmd.Parameters.Add("p_netprice", OracleDbType.Varchar2).Value = _NETPRICE
                    Else
                        ' This branch cannot be reached for a loaded row, because _NETPRICE was
                        ' given the price above whenever it was empty.
                        cmd.Parameters.Add("p_netprice", OracleDbType.Varchar2).Value = _PRICE
                    End If
                    If _DISCOUNT <> "" Then
                        cmd.Parameters.Add("p_discount", OracleDbType.Varchar2).Value = _DISCOUNT
                    Else
                        cmd.Parameters.Add("p_discount", OracleDbType.Varchar2).Value = "0"
                    End If
                    If _UNIT <> "" Then
                        cmd.Parameters.Add("p_unit", OracleDbType.Varchar2).Value = _UNIT
                    End If
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    'Get Current AcqItemID
                    strSQL = "SELECT lib_acqitem_seq.currval as ACQITEMID FROM dual"
                    cmd.CommandText = strSQL
                    dr = cmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        _ACQITEMID = dr("ACQITEMID").ToString
                    End If
                    dr.Close()

                    'Insert lib_resourcehistory
                    strSQL = Me.objResource.Insert_ResourceHistory(_ACQITEMID, _CRTYPEID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "insert into lib_acqbookfairitem(bfid,acqitemid)"
                    strSQL += " values("
                    strSQL += "" & BFID & ""
                    strSQL += "," & _ACQITEMID
                    strSQL += ")"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    Dim BIBID As String = ""
                    Dim tranID As String = ""

                    Dim EXCTEAMID As String = ""

                    ' The default examine team is read again for every copy and is stored unquoted
                    ' in EXCTEAMID.
                    strSQL = "select EXCTEAMID from lib_acqexaminteam where defaultflag=1"
                    cmd.CommandText = strSQL
                    dr = cmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        EXCTEAMID = dr("EXCTEAMID").ToString
                    End If
                    dr.Close()

                    ' The command carrying the transaction is passed in. The later updates run
                    ' only when addItem returns True; otherwise the item keeps status 0 and
                    ' process 2.
                    If objItem.addItem(_ACQITEMID, _BIBID, BIBID, tranID, cmd, checkDuplicate, _addDate, _addDate2, Time(0), Time(1), _LANGCODE, "") = True Then

                        'AcqItemID
                        strSQL = "update lib_acqitem set itemid='" & BIBID & "'"

                        strSQL += " ,ITEMSTATUS=15"
                        strSQL += " ,PROCESSID=602"

                        strSQL += " where acqitemid=" & _ACQITEMID
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        '-------------------------------
                        'Insert lib_acqexamine
                        strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO,EXCTEAMID)"
                        strSQL += " values("
                        strSQL += "'" & _CREATEDATE & "','" & _CREATETIME & "',1"
                        strSQL += ",0"
                        strSQL += "," & _ACQITEMID
                        strSQL += ",'" & "Book Fair" & "'"
                        strSQL += ",:p_price"
                        strSQL += ",'" & objClass.ReTextToInsert("BF") & "'"
                        strSQL += "," & EXCTEAMID & ")"
                        cmd.CommandText = strSQL
                        ' Replace with a count of 1 removes only the first comma; for example,
                        ' "1,250.00" becomes "1250.00".
                        cmd.Parameters.Add("p_price", OracleDbType.Varchar2).Value = Replace(_NETPRICE, ",", "", 1)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()

                        'update bibid
                        strSQL = "update lib_acqbib set bibid='" & _BIBID & "'"

                        If checkRepeat = True Then
                            strSQL += " ,REPEATFLAG= 1"

                        Else
                            strSQL += ",REPEATFLAG=0"

                        End If

                        strSQL += " ,REPEATNOTE='" & _REPEATNOTE & "'"

                        strSQL += " where acqbibid=" & _ACQBIBID
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                    ' The net price string is converted to Double and added once per copy, whether
                    ' or not addItem succeeded; for example, 3 copies at 150 add 450.
                    b_total += _NETPRICE
                Next
                ' b_total accumulates across every row of the run, so after each committed row the
                ' header holds the running net total, which replaces the sumprice written by
                ' btnImport.
                strSQL = "UPDATE LIB_ACQBOOKFAIR SET"
                strSQL += " AMOUNT=" & b_total
                strSQL += " WHERE BFID=" & BFID
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Add_Index runs after the commit, outside the transaction, so the items stay
                ' saved even if indexing fails.
                tran.Commit()

                db.CloseConn(objConn)
                'Add Index Keyword สำหรับทำ Retrospective Index
                objItem.Add_Index(_BIBID)

                Return True


            Catch ex As Exception
                ' The row is counted as an error by DoWork; earlier rows keep their commits.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(objConn)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds the abort file path in the Acquisition folder under the application directory, using
    ''' the creation date and the source extension, shows notices in dgv, and then writes the
    ''' remaining rows through callExcel.
    ''' </summary>
    Private Sub Cancel()
        FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortImportACQ" & _CREATEDATE & TypeFile
        dgv.Rows.Clear()
        dgv.Rows.Add(Me.getMessage("- คุณได้ยกเลิกการนำเข้าข้อมูลส่วนที่เหลือ"))
        dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        dgv.Rows.Add(Me.getMessage("- ข้อมูลที่เหลือจากการนำเข้าบันทึกไว้ที่ {0}", FileName2))
        dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
        dgv.Rows.Add(Me.getMessage("- โปรดรอสักครู่..."))
        dgv.Rows(2).DefaultCellStyle.ForeColor = Color.Blue
        dgv.CurrentRow.Selected = False
        callExcel()
    End Sub

    ''' <summary>
    ''' Creates a workbook, cuts it down to one sheet named "sheet1" so that OpenExcel can read it
    ''' again with [sheet1$], fills it, saves it with the format that DlgImportItem.SaveFormat picks
    ''' for the extension, and quits Excel.
    ''' </summary>
    Private Sub callExcel()

        oexcel = CreateObject("Excel.Application")
        obook = oexcel.Workbooks.Add

        oexcel.Application.DisplayAlerts = True
        Dim c As Integer = oexcel.Application.Sheets.Count
        If c > 1 Then
            ' Alerts are turned off so that deleting sheets does not stop for a confirmation
            ' prompt.
            oexcel.Application.DisplayAlerts = False
            Dim i As Integer = c
            ' The count is re-read after each delete, so the loop stops when exactly one sheet is
            ' left.
            While i > 1
                oexcel.Application.Sheets(i).delete()
                i = oexcel.Application.Sheets.Count
            End While
        End If

        osheet = DirectCast(oexcel.Worksheets(1), Excel.Worksheet)
        osheet.Name = "sheet1"

        Generate_Sheet()

        obook.SaveAs(FileName2, DlgImportItem.SaveFormat(TypeFile))
        EndImport()

    End Sub

    ''' <summary>
    ''' Writes the same column headers that DoWork reads, then copies the rows not yet processed.
    ''' For example, with 10 rows and 4 processed, source rows 4 to 9 go to sheet rows 2 to 7.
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
        osheet.Range("K1").Value = "BOOKSHOP"

        For i As Integer = (countComplete + countError) To rowsCount - 1
            eRow += 1
            writeExcel(eRow, i)
        Next

    End Sub

    ''' <summary>
    ''' The leading apostrophe stores each cell as text, so values such as ISN keep leading zeros;
    ''' PRICE and NET PRICE are written without it so they stay numbers. An exception on a row is
    ''' ignored, which leaves that sheet row partly filled.
    ''' </summary>
    Sub writeExcel(ByVal i As Integer, ByVal count As Integer)
        Try
            With rDT
                osheet.Range("A" & i).Value = "'" & .Rows(count)("TITLE").ToString
                osheet.Range("B" & i).Value = "'" & .Rows(count)("AUTHOR").ToString
                osheet.Range("C" & i).Value = "'" & .Rows(count)("ISN").ToString
                osheet.Range("D" & i).Value = "'" & .Rows(count)("EDITION").ToString
                osheet.Range("E" & i).Value = "'" & .Rows(count)("YEAR").ToString
                osheet.Range("F" & i).Value = "'" & .Rows(count)("UNIT").ToString
                osheet.Range("G" & i).Value = "'" & .Rows(count)("QUANTITY").ToString
                osheet.Range("H" & i).Value = .Rows(count)("PRICE").ToString
                osheet.Range("I" & i).Value = .Rows(count)("NET PRICE").ToString
                osheet.Range("J" & i).Value = "'" & .Rows(count)("PUBLISHER").ToString
                osheet.Range("K" & i).Value = "'" & .Rows(count)("BOOKSHOP").ToString
            End With
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Requires a chosen budget and a positive balance that covers sumprice. It then inserts the
    ''' header row, starts the worker, and posts sumprice to the budget.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        If _BudgetID = "" OrElse txtBudget.Text = "" Then
            MessageBox.Show("โปรดเลือกงบประมาณที่ใช้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtB.Text <= 0 Then
            MessageBox.Show("งบประมาณที่เลือกมีไม่เพียงพอ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' When the balance is below sumprice, Import is disabled and only choosing a budget again
        ' in btnBudget can re-enable it.
        If txtB.Text < sumprice Then
            lblWarning.Visible = True
            btnImport.Enabled = False
            Exit Sub
        End If

        ' Prevents a second start; the button is re-enabled when the header insert fails or in
        ' RunWorkerCompleted.
        btnImport.Enabled = False
        Try
            Dim db As New BelsaVik.Database.DbExecute
            ' The header starts with AMOUNT equal to sumprice; Insert_AcqItem later overwrites it
            ' with the running total.
            Dim BFID As String = objBF.Gen_BookFairID()

            strSQL = "insert into lib_acqbookfair(BFID,createdate,officerid,upid,amount,locationid)"
            strSQL += " values("
            strSQL += "" & BFID & ""
            strSQL += "," & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            strSQL += "," & Member.Users.UserID
            strSQL += "," & _BudgetID
            ' sumprice is converted to a string and its first comma is removed so that the number
            ' can sit unquoted in the SQL.
            strSQL += "," & Replace(sumprice, ",", "", 1)
            strSQL += "," & BelsaVik.Library.LibConfig.LocationID
            strSQL += ")"
            db.Execute(strSQL)
            If db.GetError <> "" Then Throw New Exception(db.GetError)
            _BFID = BFID
            b_total = 0.0
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnImport.Enabled = True
            Exit Sub
        End Try

        ' The budget postings run as soon as the worker has started, without waiting for rows to
        ' finish, and charge the full sumprice. Type 9 updates the temp balance and type 10 the
        ' real balance. All four statements share one transaction, and a failure rolls them all
        ' back without a message.
        If ImportBook() Then
            Dim db As New BelsaVik.Database.DbExecute
            Dim objConn As New OracleConnection
            If db.OpenConn(objConn) Then
                Dim cmd As OracleCommand = objConn.CreateCommand()
                Dim tran As OracleTransaction = objConn.BeginTransaction()
                cmd.Transaction = tran
                Try
                    strSQL = objPolicy.INSERT_TRANSACTION("", b_unitid, b_budgetid, Replace(sumprice, ",", "", 1), "9", "", "book fair", cmd, b_upid, False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(b_upid, Replace(sumprice, ",", "", 1), "temp", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    'transaction_real
                    strSQL = objPolicy.INSERT_TRANSACTION("", b_unitid, b_budgetid, Replace(sumprice, ",", "", 1), "10", "", "book fair", cmd, b_upid, False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(b_upid, Replace(sumprice, ",", "", 1), "real", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    tran.Commit()
                    db.CloseConn(objConn)
                Catch ex As Exception
                    tran.Rollback()
                Finally
                    db.CloseConn(objConn)
                End Try
            End If
        End If
        btnCancel.Enabled = True
    End Sub


    ''' <summary>
    ''' The worker checks CancellationPending only at the start of each row, so the row in progress
    ''' still finishes. Cancel() reads countComplete + countError at the moment it runs to decide
    ''' which rows to save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If bgWorker.WorkerSupportsCancellation = True Then
            bgWorker.CancelAsync()
            btnImport.Enabled = False
            Cancel()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. For each row it fills the shared fields, derives defaults and the
    ''' discount, runs the repeat check, skips invalid rows, calls Insert_AcqItem and reports
    ''' progress. An exception in any row stops the whole loop.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            Dim bc As New BelsaVik.Book
            Select Case _type
                Case ImportType.book
                    Dim dt As DataTable = rDT
                    For i As Integer = 0 To rowsCount - 1
                        If bgWorker.CancellationPending = True Then
                            e.Cancel = True
                            Exit For
                        Else

                            ' Material type, language and reason are the same for every imported
                            ' row.
                            _MATTYPEID = "1"  'ระบบตัวเอง
                            _TITLE = objClass.ReTextToInsert(dt.Rows(i)("TITLE").ToString)
                            _AUTHOR = objClass.ReTextToInsert(dt.Rows(i)("AUTHOR").ToString)
                            _ISBN = dt.Rows(i)("ISN").ToString
                            _YEAR = dt.Rows(i)("YEAR").ToString
                            _EDITION = dt.Rows(i)("EDITION").ToString
                            PUBLISHER = dt.Rows(i)("PUBLISHER").ToString
                            ' The publisher and bookshop are looked up by name; an empty publisher
                            ' id makes the row an error before anything is inserted.
                            _PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            _VDID = objVendor.QueryBookShopID(dt.Rows(i)("BOOKSHOP").ToString)

                            _LANGCODE = "tha"
                            _REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                            _PRIOID = objClass.GetPrioID()
                            _PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                            _UNIT = dt.Rows(i)("UNIT").ToString
                            _ORIGIN = "BF"
                            _ORIGINID = 0
                            _APPROVEFLAG = 0
                            _EXAMINEFLAG = 0
                            _PRICE = dt.Rows(i)("PRICE").ToString
                            _NETPRICE = dt.Rows(i)("NET PRICE").ToString

                            ' An empty price becomes 0.00, and an empty net price then takes the
                            ' price.
                            If _PRICE = "" Then
                                _PRICE = "0.00"
                            End If

                            If _NETPRICE = "" Then
                                _NETPRICE = _PRICE
                            End If

                            ' The discount percentage is (price − net) / price × 100; for example,
                            ' 200 and 150 give 25.00. When either value is 0 the discount is 0.00,
                            ' which also avoids dividing by zero.
                            If CDbl(_PRICE) <> 0 And CDbl(_NETPRICE) <> 0 Then
                                _DISCOUNT = ((((CDbl(_PRICE) - CDbl(_NETPRICE)) / CDbl(_PRICE)) * 100).ToString("###0.00"))
                            Else : _DISCOUNT = "0.00"
                            End If

                            _LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                            _ITEMSTATUS = 0
                            _OFFICERID = BelsaVik.Member.Users.UserID
                            _CRTYPEID = 2
                            _CREATETIME = objClass.GetServerTime()
                            ' CInt throws on an empty or non-numeric quantity, which jumps to the
                            ' outer Catch and marks the run cancelled.
                            _Quantity = CInt(dt.Rows(i)("QUANTITY").ToString)
                            totalBF += (CDbl(_NETPRICE) * _Quantity)

                            Dim result As String = ""
                            Dim m_bibId As String = ""
                            Dim m_repeatNote As String = ""
                            Dim m_isRepeat As Boolean

                            ' Both branches set checkRepeat, _BIBID and _REPEATNOTE. The
                            ' parallel-site branch always clears _rACQBIBID, so Insert_AcqItem
                            ' inserts a new bib row for that path.
                            If GlobalVar.isParallelSite = True Then
                                result = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(_TITLE, _AUTHOR, _ISBN, _YEAR, _EDITION, m_isRepeat, m_bibId, m_repeatNote)
                                checkRepeat = m_isRepeat
                                _BIBID = m_bibId
                                _REPEATNOTE = m_repeatNote
                                _rACQBIBID = ""
                            Else
                                result = Me.objSuggestion.CheckRepeat(_TITLE, _AUTHOR, _ISBN, _YEAR, _EDITION)
                                checkRepeat = objSuggestion._isRepeat
                                _REPEATNOTE = objSuggestion._RepeatNote
                                _BIBID = objSuggestion._BIBID
                                _rACQBIBID = objSuggestion._ACQBIBID
                            End If

                            ' Rows lacking a title, an author or an ISN are counted as errors and
                            ' are not inserted.
                            If _TITLE = "" Or _AUTHOR = "" Or _ISBN = "" Then
                                countError += 1
                            ElseIf _PUBLISHERID = "" Then
                                countError += 1
                            ElseIf Insert_AcqItem() Then
                                countComplete += 1
                            Else
                                countError += 1
                            End If
                        End If
                        ' For example, 1 of 3 rows gives 33.33, which is converted to the Integer
                        ' 33. When rowsCount is 0 the loop body never runs, so there is no
                        ' division.
                        bgWorker.ReportProgress((countComplete + countError) * 100 / rowsCount)
                    Next
                    dt = Nothing
                Case ImportType.serial
                Case ImportType.compliment
            End Select

        Catch ex As Exception
            ' Setting Cancel makes RunWorkerCompleted show "Canceled!" and count the unprocessed
            ' rows as cancelled.
            e.Cancel = True
            MessageBox.Show(Me.getMessage("รูปแบบไฟล์ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the COM reference and forces a garbage collection so the Excel process can exit;
    ''' errors, such as a Nothing argument, are ignored.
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
    ''' Called even when no Excel object is open; the exception from Quit on Nothing is caught,
    ''' which skips the releases.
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
    ''' Runs on the UI thread, so this is where the worker's counters reach the form.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString + "%"
        ProgressBar1.Value = e.ProgressPercentage
        txtlooptotal.Text = Format(rowsCount, "###,###,##0")
        txtloop1.Text = Format(countComplete, "###,###,##0")
        txtloop2.Text = Format(countError, "###,###,##0")
    End Sub

    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted

        If e.Cancelled = True Then
            lblPercent.Text = "Canceled!"
        ElseIf e.Error IsNot Nothing Then
            lblPercent.Text = "Error: " & e.Error.Message
        Else
            lblPercent.Text = "Done!"

            dgv.Rows.Clear()
            dgv.Rows.Add(Me.getMessage("- นำข้อมูลทรัพยากรเข้าระบบเสร็จแล้ว"))
            dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
            dgv.CurrentRow.Selected = False

        End If
        btnImport.Enabled = True
        ' Rows never reached count as cancelled; for example, 10 rows with 6 processed gives 4.
        countCancel = rowsCount - (countComplete + countError)
        txtloop3.Text = Format(countCancel, "###,###,##0")

    End Sub

    ''' <summary>
    ''' Stops the worker and always returns OK so that the caller reads the budget properties.
    ''' </summary>
    Private Sub FrmImportItem2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        bgWorker.CancelAsync()
        bgWorker.Dispose()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Opens the template dialog for the "bookfair" type; its result is not used here.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownload.Click
        Dim dlg As FrmSelectFileType = New FrmSelectFileType("bookfair")
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file as Windows code page 874 (Thai) and splits it on CR. The first line
    ''' names the columns and is also added as a data row, and that row is then deleted; because it
    ''' is still in the Added state, Delete removes it from the collection, so Rows.Count excludes
    ''' the header.
    ''' </summary>
    Private Function ReadCSV(ByVal csvPath As String) As DataTable
        Try
            Dim result As String
            Dim objReader2 As New StreamReader(csvPath, System.Text.Encoding.GetEncoding(874))
            result = objReader2.ReadToEnd().Trim()
            objReader2.Close()
            objReader2.Dispose()

            ' With CRLF line ends, each piece after the first starts with LF, which the Replace
            ' calls below remove.
            Dim tmp = result.Split(ChrW(13))

            Dim dt As New DataTable
            Dim row2 As DataRow

            Dim c2() As String = SplitCsvLine(tmp(0))
            Dim tdt As String
            For Each column As String In c2
                dt.Columns.Add(column.ToString)
            Next
            tdt = ""
            For Each Str As String In tmp
                row2 = dt.NewRow()
                tdt = Str.Replace(Convert.ToString(ChrW(13)), "").Replace(Convert.ToString(ChrW(10)), "")
                ' Reading stops at the first blank line, so rows after it are ignored.
                If tdt = "" Then
                    Exit For
                End If
                ' A line with more fields than there are header columns throws here, and the
                ' exception reaches OpenExcel's Catch.
                row2.ItemArray = SplitCsvLine(tdt)
                dt.Rows.Add(row2)
            Next
            dt.Rows(0).Delete()

            Return dt
        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Splits one line on commas while respecting quotes and keeping spaces; for example, "Smith,
    ''' J",2 gives the two fields Smith, J and 2.
    ''' </summary>
    Private Function SplitCsvLine(ByVal line As String) As String()
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(New StringReader(line))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = False
            Return parser.ReadFields()
        End Using
    End Function

    ''' <summary>
    ''' Takes the budget chosen in DlgSelectBudget2 for the current budget year, then compares its
    ''' balance with sumprice to show the warning or enable Import. The comparison runs even when
    ''' the dialog is cancelled, and any exception is ignored.
    ''' </summary>
    Private Sub btnBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBudget.Click

        Try
            Dim f As DlgSelectBudget2 = New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                _BudgetID = f._UPID
                txtBudget.Text = f._NameTH
                txtBT.Text = f._BalanceTemp
                txtB.Text = f._Balance

                b_budgetid = f._BudgetID
                b_unitid = f._Unitid
                b_upid = f._UPID
                ' The unit name is built from the English name only when the culture is "en", and
                ' from the Thai name otherwise.
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    b_unitname = f._NameENG & " " & f._Year
                Else
                    b_unitname = f._NameTH & " " & f._Year
                End If
            End If

            If txtB.Text < sumprice Then
                lblWarning.Visible = True
                btnImport.Enabled = False
            Else
                lblWarning.Visible = False
                btnImport.Enabled = True

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
