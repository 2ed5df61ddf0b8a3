' Shows a grid of acquisition records handed in by the caller and, in slash mode, commits each
' record in its own Oracle transaction. Load first caches each record type's policy flags in ht,
' then fills the grid. Shown then calls SlashBudgetUnit, which reads ids, prices, quantities and
' types back from the grid cells rather than from dtRecord. For each row outside the skipped
' budget units, SlashBudgetUnit may post a negative budget transaction. It writes one shared edit
' header per run and an edit-history row, closes the record, may pre-catalogue a bibliographic
' record with its items, and updates any linked suggestion. State kept across rows (EditIDMax,
' First, the dt tag table and htBib) lets later rows reuse the edit header and the bib ids that
' earlier rows created, and Rejectlist collects the ids of records that committed.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Library
Imports BelsaVik.Member

''' <summary>
''' The form has two modes, chosen by type: SlashType.Slash processes the rows as soon as the form
''' is shown, and any other value only lists them and hides the state-icon column.
''' </summary>
Public Class DlgSlashDetail
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' objClass is used only for GetServerTime. acqRecord supplies most of the lookups, SQL
    ''' builders and helpers the slash run uses.
    ''' </summary>
    Dim objClass As New AcqClass
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' Must hold the columns read in DisplayRecord: acqrecid, acqreccode, title, author, isbnissn,
    ''' quantity, netprice, publisher, vendor, ordernumber, invoicenumber, unitname, unitid and
    ''' acqrectypeid. quantity and netprice must convert with CDec.
    ''' </summary>
    Private Property dtRecord As DataTable
    ''' <summary>
    ''' Rows are looked up by ACQRECid, and the columns BIBAmount, BIB, SETMASTERFLAG and SETMASTER
    ''' are read from the row found.
    ''' </summary>
    Private Property DupReport As DataTable
    Private Property type As Int32
    ''' <summary>
    ''' Budget unit ids, each wrapped in pipes, for example "|12|34|". A row whose unit id appears
    ''' in it is shown in grey and is never processed.
    ''' </summary>
    Private Property unitskip As String
    ''' <summary>
    ''' Set by the caller before the form is shown; it becomes the note of the budget transaction
    ''' written for each processed row.
    ''' </summary>
    Public Property NoteSlash As String
    ''' <summary>
    ''' The neutral state icon, placed on every row at load time. SlashBudgetUnit replaces it with a
    ''' complete or an incomplete icon.
    ''' </summary>
    Dim ImgState As Bitmap
    ''' <summary>
    ''' Maps ACQRECTYPEID to five policy fields joined with "^", in this order: SLASHBUDGETFLAG,
    ''' PRECATFLAG, DUPCHECKFIELD, PRESETLEADER and PRESET008. SlashBudgetUnit splits the value back
    ''' into policy(0) to policy(4).
    ''' </summary>
    Private Property ht As New Hashtable
    ''' <summary>
    ''' Collects the ACQRECid of each record whose transaction committed, so the caller can read
    ''' them after the dialog closes.
    ''' </summary>
    Public Property Rejectlist As New ArrayList

    ''' <summary>
    ''' Only stores the arguments. All database work waits for Load and Shown, so the caller can set
    ''' NoteSlash between construction and showing the form.
    ''' </summary>
    Sub New(dtRecord As DataTable, unitskip As String, type As Int32, Optional DupReport As DataTable = Nothing)
        InitializeComponent()
        _dtRecord = dtRecord
        _type = type
        _unitskip = unitskip
        _DupReport = DupReport
    End Sub
    ''' <summary>
    ''' True only when DisplayRecord filled the whole grid without an exception. Shown will not
    ''' start the slash run otherwise.
    ''' </summary>
    Dim loaded As Boolean

    ''' <summary>
    ''' The policy cache must be filled before any slashing, because SlashBudgetUnit looks up each
    ''' row's type in ht. Shown fires after this handler, so the grid is already filled when
    ''' processing starts.
    ''' </summary>
    Private Sub DlgSlashDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetTypeinfo()
        loaded = DisplayRecord()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Each call to Hashtable.Add needs a new key, so a repeated ACQRECTYPEID from GetTypePolicy
    ''' throws here, and Load has no handler for it.
    ''' </summary>
    Private Function GetTypeinfo() As Boolean
        Dim dtType As DataTable = acqRecord.GetTypePolicy()
        For Each dr As DataRow In dtType.Rows
            ' For example, flags "1", "0" and "/Title/ISN/" followed by the two preset strings
            ' give the value "1^0^/Title/ISN/^<leader>^<008>", which is split on "^" later.
            ht.Add(dr("ACQRECTYPEID").ToString, String.Format("{0}^{1}^{2}^{3}^{4}", dr("SLASHBUDGETFLAG").ToString, dr("PRECATFLAG").ToString, dr("DUPCHECKFIELD").ToString, dr("PRESETLEADER").ToString, dr("PRESET008").ToString))
        Next
    End Function

    ''' <summary>
    ''' Adds one grid row per dtRecord row, numbered from 1. It returns True only when every row was
    ''' added. The first conversion failure stops the loop and leaves the rows added so far in the
    ''' grid.
    ''' </summary>
    Private Function DisplayRecord() As Boolean
        ImgState = New Bitmap(My.Resources.Noback)
        Dim rowNo As Int32 = 0
        Try
            For Each dr As DataRow In dtRecord.Rows
                rowNo += 1
                Dim rowIdx As Integer = dgvSlashRecord.Rows.Add()
                With dgvSlashRecord.Rows(rowIdx)
                    .Cells(ColImgState.Name).Value = ImgState
                    .Cells(Colacqrecid.Name).Value = dr("acqrecid").ToString
                    .Cells(ColNo.Name).Value = rowNo
                    .Cells(Colacqreccode.Name).Value = dr("acqreccode").ToString
                    .Cells(ColName.Name).Value = dr("title").ToString
                    .Cells(ColAuthor.Name).Value = dr("author").ToString
                    .Cells(ColISN.Name).Value = dr("isbnissn").ToString
                    ' The quantity is shown with group separators, so 1200 becomes "1,200", and
                    ' the price with two decimals, so 1250.5 becomes "1,250.50". SlashBudgetUnit
                    ' later parses these display strings, not the source values.
                    .Cells(ColQuantity.Name).Value = Format(CDec(dr("quantity").ToString), "#,##0")
                    .Cells(ColNetprice.Name).Value = Format(CDec(dr("netprice").ToString), "#,##0.00")
                    .Cells(ColPublisher.Name).Value = dr("publisher").ToString
                    .Cells(ColVendor.Name).Value = dr("vendor").ToString
                    .Cells(ColOrdernumber.Name).Value = dr("ordernumber").ToString
                    .Cells(ColInvoiceNumber.Name).Value = dr("invoicenumber").ToString
                    .Cells(ColBudgetUnit.Name).Value = dr("unitname").ToString
                    .Cells(ColBGUnitID.Name).Value = dr("unitid").ToString
                    .Cells(ColTypeID.Name).Value = dr("acqrectypeid").ToString
                    ' The id is wrapped in pipes so that it matches a whole entry only: unit 3
                    ' matches "|3|" but not "|34|". Both branches keep a white background, and
                    ' skipped units differ only by their grey text.
                    If InStr(unitskip, String.Format("|{0}|", dr("unitid").ToString)) > 0 Then
                        dgvSlashRecord.Rows(rowIdx).DefaultCellStyle.BackColor = Color.White
                        dgvSlashRecord.Rows(rowIdx).DefaultCellStyle.ForeColor = Color.DimGray
                    Else
                        dgvSlashRecord.Rows(rowIdx).DefaultCellStyle.BackColor = Color.White
                        dgvSlashRecord.Rows(rowIdx).DefaultCellStyle.ForeColor = Color.Black
                    End If
                End With
            Next
            ' The count comes from dtRecord, which equals the number of grid rows once the loop
            ' has finished without error.
            lbRecordSlash.Text = String.Format("Acqrecord {0} Records", dtRecord.Rows.Count)
            DisplayRecord = True
        Catch ex As Exception
            ' A null or non-numeric quantity or price makes CDec throw here. The return value then
            ' stays False, so Shown skips the slash run.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Processes the grid rows in order, each in its own transaction, and reports through the
    ''' grid's state icons and message column. It returns True when every row committed (and at
    ''' least one row existed), or when there were errors and the user declines to review them. An
    ''' exception outside a row's transaction ends the whole run and returns False, and rows
    ''' committed before it stay committed.
    ''' </summary>
    Private Function SlashBudgetUnit() As Boolean
        SlashBudgetUnit = False
        Try
            ' Counts committed rows. It decides both the closing message and whether First is
            ' re-armed after a rollback.
            Dim Rec As Int32 = 0
            ' Marks that the shared edit header has not yet been written in a transaction that
            ' committed.
            Dim First As Boolean = True
            ' A single edit id is taken once per run. Every row's edit-history entry references
            ' it, and only one header row carries it.
            Dim EditIDMax As String = acqRecord.GetEditIDMax()
            ' Date and time are read once, so every row in the run is stamped with the same
            ' values.
            Dim Ctdate As String = DateTime.GetServerDateTime("yyyyMMdd", True).ToString
            Dim Cttime As String = objClass.GetServerTime()
            ' One DbExecute and one OracleConnection object are reused. The connection is opened
            ' per row and closed in the Finally block below.
            Dim dbExec As New DbExecute
            Dim oraConn As New OracleConnection
            Dim strSql As String = ""
            Dim dr As OracleDataReader
            Dim errMessage As Boolean = False
            Dim bibIDinsert As Boolean
            ' Maps a type id plus the duplicate-check values to the bib id created for it in this
            ' run, so later matching rows join that bib instead of creating another.
            Dim htBib As New Hashtable
            ' Accumulates the tag rows of every bib built in this run, keyed by BIBID. A later row
            ' that maps to the same bib is merged against these rows instead of being inserted
            ' again.
            Dim dt As New DataTable
            dt.Columns.Add("BIBID", GetType(String))
            dt.Columns.Add("LINENUMBER", GetType(String))
            dt.Columns.Add("TAGID", GetType(String))
            dt.Columns.Add("INDICATOR1", GetType(String))
            dt.Columns.Add("INDICATOR2", GetType(String))
            dt.Columns.Add("AUTHLINK", GetType(String))
            dt.Columns.Add("SUBFIELD", GetType(String))
            For Each Row As DataGridViewRow In dgvSlashRecord.Rows
                ' The price text gets a minus sign before conversion, so the amount is negative: a
                ' price of "250.00" and a quantity of 4 give -1000.00, and tAmount is its string
                ' form with any commas removed.
                Dim Netamount As Decimal = acqRecord.CStoDec(String.Format("-{0}", Row.Cells(ColNetprice.Name).Value.ToString)) * acqRecord.CStoDec(Row.Cells(ColQuantity.Name).Value.ToString)
                Dim tAmount As String = CStr(Netamount).Replace(",", "")
                Dim AVAILABLEAMOUNT As String = ""
                Dim ACTUALBALANCE As String = ""
                Dim bgunitid As String = Row.Cells(ColBGUnitID.Name).Value.ToString
                Dim ACQRECid As String = Row.Cells(Colacqrecid.Name).Value.ToString
                Dim bibid As String = ""
                Dim ACQCODE As String = Row.Cells(Colacqreccode.Name).Value.ToString
                ' If the type id is not in ht, the lookup yields Nothing and ToString throws.
                ' Because this is outside the per-row transaction, the outer Catch ends the whole
                ' run.
                Dim Type As String = ht(Row.Cells(ColTypeID.Name).Value.ToString).ToString
                Dim policy() As String = Type.Split("^")
                ' Skipped units get the incomplete icon and a fixed message. The message column is
                ' made visible once, on the first error of the run.
                If InStr(unitskip, String.Format("|{0}|", Row.Cells(ColBGUnitID.Name).Value.ToString)) > 0 Then
                    Row.Cells(ColImgState.Name).Value = New Bitmap(My.Resources.Incomplete16)
                    If Not errMessage Then
                        dgvSlashRecord.Columns(ColMessage.Name).Visible = True
                        errMessage = True
                    End If
                    Row.Cells(ColMessage.Name).Value = "ไม่สามารถตัดงบประมาณได้"
                Else
                    '35-1 
                    If policy(0) = "1" Then
                        ' Budget balances are read only for types with the slash-budget flag. An
                        ' empty result makes Rows(0) throw outside the row's transaction, which
                        ' ends the run. Empty balance fields are treated as "0.00".
                        Dim dtbg As DataTable = acqRecord.GetTransecLast(bgunitid)
                        Dim r As DataRow = dtbg.Rows(0)
                        If r("AVAILABLEAMOUNT").ToString.Length = 0 Then AVAILABLEAMOUNT = "0.00" Else AVAILABLEAMOUNT = r("AVAILABLEAMOUNT").ToString
                        If r("ACTUALBALANCE").ToString.Length = 0 Then ACTUALBALANCE = "0.00" Else ACTUALBALANCE = r("ACTUALBALANCE").ToString
                        r = Nothing
                    End If
                    ' If the connection fails to open, the row gets the failure icon and a
                    ' message.
                    If dbExec.OpenConn(oraConn) Then
                        Dim oraCmd As OracleCommand = oraConn.CreateCommand
                        ' Every statement for this row runs on oraCmd under this one transaction,
                        ' so the commit or rollback below covers the budget entry, the edit
                        ' history, the record close, the catalogue and item inserts, and the
                        ' suggestion update together.
                        Dim oraTrans As OracleTransaction = oraConn.BeginTransaction()
                        oraCmd.Transaction = oraTrans
                        Try
                            'ตัดงบในส่วน 35-1 
                            If policy(0) = "1" Then
                                ' The same negative amount fills both amount positions of the
                                ' transaction, each paired with the balance read above, and the
                                ' row's record id is attached.
                                oraCmd.CommandText = acqRecord.ProcessTransection(Ctdate, Cttime, bgunitid, ActionTran.SlashForecastSlashActual, ACQRECid, "", tAmount, AVAILABLEAMOUNT, tAmount, ACTUALBALANCE, NoteSlash, "", "")
                                oraCmd.ExecuteNonQuery()
                            End If
                            '30-1
                            'เพิ่มรายการการแก้ไข
                            If [First] Then
                                ' EditTransaction only binds parameters and returns SQL, so
                                ' execute and Clear must follow it. Clearing stops its parameters
                                ' from leaking into the next statement.
                                oraCmd.CommandText = EditTransaction(oraCmd, EditIDMax, Ctdate, Cttime)
                                oraCmd.ExecuteNonQuery()
                                oraCmd.Parameters.Clear()
                                [First] = False
                            End If

                            ' Writes this record's before/after snapshot under the shared
                            ' EditIDMax, using the same bind-execute-clear pattern.
                            oraCmd.CommandText = EditTransactionHistory(oraCmd, ACQRECid, [First], EditIDMax, Ctdate, Cttime, Users.UserID, Ctdate, Cttime, PublicVar.VirtualID)
                            oraCmd.ExecuteNonQuery()
                            oraCmd.Parameters.Clear()

                            ' Sets the record to status 2, which matches the status that
                            ' EditTransactionHistory writes into postdata.
                            oraCmd.CommandText = acqRecord.CloseacqRecord(oraCmd, ACQRECid, 2, Users.UserID, Ctdate, Cttime)
                            oraCmd.ExecuteNonQuery()
                            oraCmd.Parameters.Clear()
                            '30-2 Precat
                            If policy(1) = "1" Then
                                'Create bib
                                Dim bibtag As String = policy(2)
                                Dim sBfn As New ArrayList
                                Dim dtBib As New DataTable
                                dtBib.Columns.Add("BIBID", GetType(String))
                                dtBib.Columns.Add("LINENUMBER", GetType(String))
                                dtBib.Columns.Add("TAGID", GetType(String))
                                dtBib.Columns.Add("INDICATOR1", GetType(String))
                                dtBib.Columns.Add("INDICATOR2", GetType(String))
                                dtBib.Columns.Add("AUTHLINK", GetType(String))
                                dtBib.Columns.Add("SUBFIELD", GetType(String))

                                Dim Title As String
                                ' Only the fields named in DUPCHECKFIELD, such as "/Title/" or
                                ' "/ISN/", take part in the htBib key below. Unnamed ones count as
                                ' empty, so with "/Title/" alone, two rows with equal titles but
                                ' different authors still share a key.
                                If InStr(bibtag, "/Title/") > 0 Then Title = Row.Cells(ColName.Name).Value.ToString Else Title = ""
                                Dim Author As String
                                If InStr(bibtag, "/Author/") > 0 Then Author = Row.Cells(ColAuthor.Name).Value.ToString Else Author = ""
                                Dim Isn As String
                                If InStr(bibtag, "/ISN/") > 0 Then Isn = Row.Cells(ColISN.Name).Value.ToString Else Isn = ""

                                ' Rows.Find needs DupReport to have a primary key, and DupReport
                                ' must be passed whenever a type has PRECATFLAG set. BIBAmount "0"
                                ' builds a new bib and "1" uses the existing id in BIB. Higher
                                ' counts use SETMASTER only when SETMASTERFLAG is "1"; otherwise
                                ' a new bib is built.
                                Dim sResult As DataRow = DupReport.Rows.Find(ACQRECid)
                                ' A record missing from DupReport is treated as having no
                                ' duplicate, so a new bib is built for it.
                                If sResult IsNot Nothing Then
                                    Select Case sResult("BIBAmount").ToString
                                        Case "0"
                                            'ใหม่ ไม่ - ซ้ำ
                                            'ไม่ใช่ใหม่ หรือไม่ใช่บรรณานุกรมเดี่ยว
                                            strSql = "select nvl(max(bibid), 'b00000000') as bibid from lib_bibleader"
                                            oraCmd.CommandText = strSql
                                            dr = oraCmd.ExecuteReader()
                                            dr.Read()
                                            ' Takes the highest existing id and adds one:
                                            ' "b00000123" loses its "b", 123 + 1 = 124, and the
                                            ' result is "b00000124". An empty table gives
                                            ' "b00000001" through the NVL default. The htBib step
                                            ' below assigns bibid again for every new bib.
                                            bibid = "b" & Format(CType(dr("bibid").ToString.Replace("b", ""), Integer) + 1, "00000000")
                                            dr.Close()
                                            bibIDinsert = False
                                        Case "1"
                                            'ซ้ำ 1 ไม่ - ใส่มากกว่า1รายการได้
                                            bibid = sResult("BIB").ToString
                                            ' An existing bib id is used, so no tags, leader, info
                                            ' or history are written; the items below are attached
                                            ' to that bib.
                                            bibIDinsert = True
                                        Case Else
                                            'ซ้ำ มากกว่า 1 
                                            'ใส่ได้รายการเดียว
                                            If sResult("SETMASTERFLAG").ToString = "1" Then
                                                'SETMASTER 1 rows เฉพาะแบบนี้จับเข้าได้บรรณานุกรมเดี่ยวได้
                                                bibid = sResult("SETMASTER").ToString
                                                ' SETMASTERFLAG "1" with a SETMASTER value joins the
                                                ' set master bib. With an empty value, a new id is
                                                ' taken, as in case "0".
                                                If bibid.Length = 0 Then
                                                    strSql = "select nvl(max(bibid), 'b00000000') as bibid from lib_bibleader"
                                                    oraCmd.CommandText = strSql
                                                    dr = oraCmd.ExecuteReader()
                                                    dr.Read()
                                                    bibid = "b" & Format(CType(dr("bibid").ToString.Replace("b", ""), Integer) + 1, "00000000")
                                                    dr.Close()
                                                    bibIDinsert = False
                                                Else
                                                    bibIDinsert = True
                                                End If
                                            Else
                                                ' When SETMASTERFLAG is not "1", bibid is still
                                                ' empty here. The htBib step below gives it a real
                                                ' id.
                                                bibIDinsert = False
                                            End If
                                    End Select
                                Else
                                    'ใหม่ ไม่ - ซ้ำ
                                    'ไม่ใช่ใหม่ หรือไม่ใช่บรรณานุกรมเดี่ยว
                                    bibIDinsert = False
                                End If

                                ' The acquisition details come from the database rather than the
                                ' grid. An empty result makes Rows(0) throw inside the try, so
                                ' this row is rolled back.
                                Dim dtAcqinfo As DataTable = acqRecord.Getinfomation(ACQRECid)
                                If Not bibIDinsert Then
                                    'Insert bibID
                                    dtBib.Rows.Add(bibid, "", "001", "", "", "", bibid)
                                    dtBib.Rows.Add(bibid, "", "003", "", "", "", LibConfig.OrgCode)
                                    dtBib.Rows.Add(bibid, "", "005", "", "", "", DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False))
                                    Dim f07 As String = policy(4)
                                    Dim tdate As String = DateTime.GetServerDateTime("yymmdd", False)
                                    ' The first six characters of the preset 008 are replaced with
                                    ' the server date from position 7 onward: a preset of
                                    ' "xxxxxxs1990…" keeps "s1990…" after the new six-character
                                    ' date.
                                    f07 = String.Format("{0}{1}", tdate, Mid(f07, 7, f07.Length))
                                    dtBib.Rows.Add(bibid, "", "008", "", "", "", f07)
                                    Dim dtRECMARC As New DataTable
                                    dtRECMARC = acqRecord.GetRECMARC(Row.Cells(ColTypeID.Name).Value.ToString)
                                    ' Character 31 is the MARC subfield delimiter that precedes
                                    ' each subfield code.
                                    Dim spr As Char = CType("" & Chr(31) & "", Char)
                                    For Each drx As DataRow In dtRECMARC.Rows
                                        Dim tagid As String = drx("TAGID").ToString
                                        Dim subfield As String = drx("SUBFIELD").ToString
                                        Dim mergeflag As String = drx("MERGEFLAG").ToString
                                        Dim acqfield As String = drx("ACQFIELD").ToString
                                        Dim befsubfield As String = drx("BEFORESUBFIELD").ToString
                                        Dim aftsubfield As String = drx("AFTERSUBFIELD").ToString
                                        Dim acqvalue As String = ""
                                        'check type
                                        Select Case acqfield
                                            Case "Author"
                                                Dim Value As String = dtAcqinfo.Rows(0)("Author").ToString
                                                ' A mapped value is built as before + delimiter +
                                                ' subfield code + value + after. For example,
                                                ' subfield "a", value "Intro" and empty affixes give
                                                ' delimiter + "aIntro".
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, Value, aftsubfield)
                                            Case "Budget"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("budgetname").ToString, aftsubfield)
                                            Case "Budgetunit"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("unitname").ToString, aftsubfield)
                                            ' These three fields, and any ACQFIELD not listed,
                                            ' leave acqvalue empty, so the tag still gets a row or
                                            ' a merge with no text.
                                            Case "Closedate"
                                            Case "Closeofficer"
                                            Case "Closetime"
                                            Case "Coverprice"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("coverprice").ToString, aftsubfield)
                                            Case "createdate"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("createdate").ToString, aftsubfield)
                                            Case "Createofficer"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("createofficer").ToString, aftsubfield)
                                            Case "Createtime"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("createtime").ToString, aftsubfield)
                                            Case "Edition"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("edition").ToString, aftsubfield)
                                            Case "Expiredate"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("expiredate").ToString, aftsubfield)
                                            Case "Invoiceevdpath"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("invoiceevdpath").ToString, aftsubfield)
                                            Case "Invoicenumber"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("invoicenumber").ToString, aftsubfield)
                                            Case "ISN"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("isbnissn").ToString, aftsubfield)
                                            Case "Langcode"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("language").ToString, aftsubfield)
                                            Case "Location"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("locationid").ToString, aftsubfield)
                                            Case "Netprice"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("netprice").ToString, aftsubfield)
                                            Case "Note"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("note").ToString, aftsubfield)
                                            Case "Orderevdpath"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("orderevdpath").ToString, aftsubfield)
                                            Case "Ordernumber"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("ordernumber").ToString, aftsubfield)
                                            Case "Publisherid"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("publisher").ToString, aftsubfield)
                                            Case "Quantity"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("quantity").ToString, aftsubfield)
                                            Case "Reason"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("reason").ToString, aftsubfield)
                                            Case "Title"
                                                Dim Value As String = dtAcqinfo.Rows(0)("title").ToString
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, Value, aftsubfield)
                                            Case "Unit"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("unit").ToString, aftsubfield)
                                            Case "Usersuggest"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("suggestname").ToString, aftsubfield)
                                            Case "Vendor"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("vendor").ToString, aftsubfield)
                                            Case "Year"
                                                acqvalue = String.Format("{0}{1}{2}{3}{4}", befsubfield, spr, subfield, dtAcqinfo.Rows(0)("year").ToString, aftsubfield)
                                        End Select
                                        If acqvalue.Length = 0 Then acqvalue = ""

                                        'Insert bibtag
                                        If mergeflag = "1" Then
                                            ' With MERGEFLAG "1", the value is appended to every
                                            ' row already holding the tag, so several mappings can
                                            ' build one tag. Without a match, or without the flag,
                                            ' a new row with blank indicators is added.
                                            Dim filter As String = String.Format("TAGID = {0}", tagid)
                                            Dim dv As New DataView(dtBib, filter, "", DataViewRowState.CurrentRows)
                                            If dv.Count <> 0 Then
                                                For Each drvx As DataRowView In dv
                                                    Dim vst As String = drvx.Row("SUBFIELD").ToString
                                                    drvx.Row("SUBFIELD") = String.Format("{0}{1}", vst, acqvalue)
                                                Next
                                            Else
                                                dtBib.Rows.Add(bibid, "", String.Format("{0}", tagid), " ", " ", "", acqvalue)
                                            End If
                                        Else
                                            dtBib.Rows.Add(bibid, "", String.Format("{0}", tagid), " ", " ", "", acqvalue)
                                        End If
                                    Next
                                    If Not bibIDinsert Then
                                        'เพิ่มเฉพาะเลข 01 กรณีใหม่
                                        If htBib.ContainsKey(String.Format("{0}{1}{2}{3}", Row.Cells(ColTypeID.Name).Value.ToString, Title, Author, Isn)) Then
                                            bibid = htBib(String.Format("{0}{1}{2}{3}", Row.Cells(ColTypeID.Name).Value.ToString, Title, Author, Isn)).ToString
                                        Else
                                            strSql = "select nvl(max(bibid), 'b00000000') as bibid from lib_bibleader"
                                            oraCmd.CommandText = strSql
                                            dr = oraCmd.ExecuteReader()
                                            dr.Read()
                                            bibid = "b" & Format(CType(dr("bibid").ToString.Replace("b", ""), Integer) + 1, "00000000")
                                            dr.Close()
                                            htBib.Add(String.Format("{0}{1}{2}{3}", Row.Cells(ColTypeID.Name).Value.ToString, Title, Author, Isn), bibid)
                                        End If
                                    Else
                                        'เพิ่ม 01 02 03
                                    End If

                                    '001
                                    Dim strFilter As String = "TAGID = '001'"
                                    ' The 001 row was added with the earlier bibid, which can be
                                    ' empty, so it is overwritten with the final id.
                                    Dim dv1 As New DataView(dtBib, strFilter, "", DataViewRowState.CurrentRows)
                                    If dv1.Count <> 0 Then
                                        For Each drv1 As DataRowView In dv1
                                            drv1.Row("SUBFIELD") = bibid
                                        Next
                                    End If
                                    Dim index As Int32 = 1
                                    ' Stamps the final bib id on every row and numbers the rows 1,
                                    ' 2, 3… in table order, stored as strings in the LINENUMBER
                                    ' column.
                                    For Each drvx As DataRow In dtBib.Rows
                                        drvx("BIBID") = bibid
                                        drvx("LINENUMBER") = index
                                        index += 1
                                    Next

                                    'Add bibtag
                                    Dim dtx As New DataTable
                                    Dim isAdd As Boolean = False
                                    dtx.Columns.Add("BIBID", GetType(String))
                                    dtx.Columns.Add("LINENUMBER", GetType(String))
                                    dtx.Columns.Add("Query", GetType(String))

                                    ' When dt already holds rows for this bib id, an earlier row
                                    ' in this run created the bib, and this row's tags are merged
                                    ' into it. Otherwise all of this row's tags are copied into dt
                                    ' and inserted as new.
                                    If dt.Rows.Count <> 0 Then
                                        strFilter = String.Format("bibid = '{0}'", bibid)
                                        Dim dv2 As New DataView(dt, strFilter, "", DataViewRowState.CurrentRows)
                                        If dv2.Count <> 0 Then
                                            'DataRow Same
                                            For Each drxx As DataRow In dtBib.Rows
                                                ' dtBib always holds the control rows, so isAdd
                                                ' becomes True whenever a merge happens. That
                                                ' suppresses the fresh insert and the new leader and
                                                ' info rows below.
                                                isAdd = True
                                                Select Case drxx("tagid").ToString
                                                    Case "001", "002", "003", "004", "005", "006", "007", "008"
                                                    Case Else
                                                        ' Control tags 001 to 008 are left untouched during
                                                        ' a merge. Other tags are compared against this
                                                        ' bib's rows in dt.
                                                        Dim tagFilter As String = String.Format("bibid = '{1}' And tagid = '{0}'", drxx("tagid").ToString, bibid)
                                                        ' This filter runs over this bib's rows of dt
                                                        ' only.
                                                        Dim dvTagCount As New DataView(dt, tagFilter, "", DataViewRowState.CurrentRows)
                                                        'DataRow Same tagid not Exit
                                                        If dvTagCount.Count = 0 Then
                                                            'Add new tagid = SUBFIELD ex 246 [245T,245U,245N,245A,245V]
                                                            dt.Rows.Add(bibid, dv2.Count + 1, String.Format("{0}", drxx("tagid").ToString), " ", " ", "", String.Format("{0}", drxx("subfield").ToString))
                                                            ' A tag the bib lacks is added. Its line number is
                                                            ' provisional, because the rewrite below renumbers
                                                            ' by sorted tag. Only whether dtx has rows, and its
                                                            ' first BIBID, matter later.
                                                            dtx.Rows.Add(bibid, dv2.Count, 1)
                                                        Else
                                                            strSql = "SELECT repeatable FROM lib_bibtag WHERE tagid = :tagid"
                                                            oraCmd.CommandText = strSql
                                                            ' For a tag the bib already has, lib_bibtag's
                                                            ' repeatable column decides between adding a second
                                                            ' occurrence and appending to the existing one.
                                                            oraCmd.Parameters.Add("tagid", drxx("tagid").ToString)
                                                            dr = oraCmd.ExecuteReader()
                                                            dr.Read()
                                                            Dim Mergefield As String = dr("repeatable").ToString
                                                            dr.Close()
                                                            oraCmd.Parameters.Clear()
                                                            'DataRow Same tagid Exit  
                                                            If Mergefield = "1" Then
                                                                ' For a repeatable tag, a row is added only when no
                                                                ' row has the exact same subfield text. Single
                                                                ' quotes are doubled so the text is safe inside the
                                                                ' DataView filter.
                                                                Dim tagSub As String = String.Format("bibid = '{2}' And tagid = '{0}' And SUBFIELD = '{1}'", drxx("tagid").ToString, drxx("subfield").ToString.Replace("'", "''"), bibid)
                                                                Dim dvx As New DataView(dt, tagSub, "", DataViewRowState.CurrentRows)
                                                                '999$5.00 $u.2
                                                                '999$5.00 $u.2 $t.1
                                                                If dvx.Count = 0 Then
                                                                    'Add new tagid = SUBFIELD ex 999 [5.00,4.00] -add-> [5.00,4.00,0.50]
                                                                    dt.Rows.Add(bibid, dv2.Count + 1, String.Format("{0}", drxx("tagid").ToString), " ", " ", "", String.Format("{0}", drxx("subfield").ToString))
                                                                    dtx.Rows.Add(bibid, dv2.Count, 1)
                                                                End If
                                                            Else
                                                                If drxx("subfield").ToString.Length <> 0 Then
                                                                    Dim tagSub As String = String.Format("bibid = '{1}' And tagid = '{0}'", drxx("tagid").ToString, bibid)
                                                                    Dim dvx As New DataView(dt, tagSub, "", DataViewRowState.CurrentRows)
                                                                    ' For a non-repeatable tag, the text is appended to
                                                                    ' the existing row only when exactly one such row
                                                                    ' exists and the new text is not empty. Otherwise
                                                                    ' the value is dropped.
                                                                    If dvx.Count = 1 Then
                                                                        'Update old tagid from tagid ex 008 [010190s1990    ac k    000 1 eng d] -add-> [010190s1990    ac k    000 1 eng d4/4]
                                                                        Dim vst As String = dvx(0)("subfield").ToString
                                                                        dvx(0)("subfield") = String.Format("{0}{1}", vst, drxx("subfield").ToString)
                                                                        dtx.Rows.Add(bibid, drxx("linenumber").ToString, 0)
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                End Select
                                            Next
                                        Else
                                            '--All DataSame Not EXIT --
                                            'Add DataTable MainBibtag ---> Append DataTable Linenumber where 001,002,...
                                            For Each drxx As DataRow In dtBib.Rows
                                                ' This branch leaves isAdd False, so every row of
                                                ' dtBib is inserted as a new bib below.
                                                dt.Rows.Add(drxx.ItemArray)
                                            Next

                                        End If
                                    Else
                                        'Add DataTable MainBibtag ---> Append DataTable Linenumber where 001,002,...
                                        For Each drxx As DataRow In dtBib.Rows
                                            dt.Rows.Add(drxx.ItemArray)
                                        Next
                                    End If

                                    'ADD BIBTAG
                                    If Not isAdd Then
                                        For Each drxx As DataRow In dtBib.Rows
                                            strSql = "INSERT INTO lib_bibdirdf (
                                                        bibid,
                                                        linenumber,
                                                        tagid,
                                                        indicator1,
                                                        indicator2,
                                                        authlink,
                                                        subfield
                                                    ) VALUES (
                                                        :bibid,
                                                        :linenumber,
                                                        :tagid,
                                                        :indicator1,
                                                        :indicator2,
                                                        :authlink,
                                                        :subfield
                                                    )"
                                            oraCmd.CommandText = strSql
                                            oraCmd.Parameters.Add("bibid", drxx("bibid").ToString)
                                            oraCmd.Parameters.Add("linenumber", drxx("linenumber").ToString)
                                            oraCmd.Parameters.Add("tagid", drxx("tagid").ToString)
                                            oraCmd.Parameters.Add("indicator1", drxx("indicator1").ToString)
                                            oraCmd.Parameters.Add("indicator2", drxx("indicator2").ToString)
                                            oraCmd.Parameters.Add("authlink", drxx("authlink").ToString)
                                            oraCmd.Parameters.Add("subfield", drxx("subfield").ToString)
                                            oraCmd.ExecuteNonQuery()
                                            oraCmd.Parameters.Clear()
                                        Next
                                    ElseIf dtx.Rows.Count <> 0 Then
                                        Dim numv As Int32 = 1
                                        Dim drv As DataRow = dtx.Rows(0)
                                        Dim vbibid As String = drv("BIBID").ToString
                                        Dim vQuery As String = drv("Query").ToString
                                        Dim filter As String = String.Format("bibid = '{0}'", vbibid)
                                        Dim sort As String = "bibid asc,tagid asc"
                                        Dim dv As New DataView(dt, filter, sort, DataViewRowState.CurrentRows)
                                        If dv.Count <> 0 Then
                                            ' Deletes this bib's non-control tag rows, including
                                            ' those committed by an earlier row of this run, so
                                            ' the complete merged set can be written back.
                                            strSql = "delete From lib_bibdirdf Where BIBID = :bibid and not tagid  in(001,002,003,004,005,006,007,008)"
                                            oraCmd.CommandText = strSql
                                            oraCmd.Parameters.Add("bibid", vbibid)
                                            oraCmd.ExecuteNonQuery()
                                            oraCmd.Parameters.Clear()
                                            Dim dttx As DataTable = dv.ToTable()
                                            For Each drx As DataRow In dttx.Rows
                                                Dim tagid As String = drx("tagid").ToString
                                                Select Case tagid
                                                    Case "001", "002", "003", "004", "005", "006", "007", "008"
                                                        numv = numv + 1
                                                        Continue For
                                                End Select
                                                strSql = "INSERT INTO lib_bibdirdf (
                                                                        bibid,
                                                                        linenumber,
                                                                        tagid,
                                                                        indicator1,
                                                                        indicator2,
                                                                        authlink,
                                                                        subfield
                                                                    ) VALUES (
                                                                        :bibid,
                                                                        :linenumber,
                                                                        :tagid,
                                                                        :indicator1,
                                                                        :indicator2,
                                                                        :authlink,
                                                                        :subfield
                                                                    )"
                                                oraCmd.CommandText = strSql
                                                oraCmd.Parameters.Add("bibid", drx("bibid").ToString)
                                                oraCmd.Parameters.Add("linenumber", CStr(numv))
                                                oraCmd.Parameters.Add("tagid", drx("tagid").ToString)
                                                oraCmd.Parameters.Add("indicator1", drx("indicator1").ToString)
                                                oraCmd.Parameters.Add("indicator2", drx("indicator2").ToString)
                                                oraCmd.Parameters.Add("authlink", drx("authlink").ToString)
                                                oraCmd.Parameters.Add("subfield", drx("subfield").ToString)
                                                oraCmd.ExecuteNonQuery()
                                                oraCmd.Parameters.Clear()
                                                numv = numv + 1
                                            Next
                                        End If
                                    End If


                                    'ADD BIBLEADER
                                    If Not isAdd Then
                                        ' The leader comes from the type's PRESETLEADER unchanged.
                                        ' It is written only for new bibs, because a merged bib
                                        ' already has one.
                                        strSql = "INSERT INTO LIB_BIBLEADER (
                                                    bibid,
                                                    leader
                                                ) VALUES (
                                                    :bibid,
                                                    :leader
                                                )"
                                        oraCmd.CommandText = strSql
                                        oraCmd.Parameters.Add("bibid", bibid)
                                        oraCmd.Parameters.Add("leader", policy(3))
                                        oraCmd.ExecuteNonQuery()
                                        oraCmd.Parameters.Clear()

                                        ' The material type is derived from the preset leader's
                                        ' 1-based 7th and 8th characters, the record-type and
                                        ' bibliographic-level positions of a MARC leader.
                                        Dim materialCode As String = String.Format("{0}", Mid(policy(3), 7, 1))
                                        Dim bibLevel As String = String.Format("{0}", Mid(policy(3), 8, 1))
                                        Dim mattypeid As MatType = acqRecord.getMatType(materialCode, bibLevel)

                                        'ADD BIBINFO
                                        strSql = "INSERT INTO LIB_BIBINFO (
                                                    bibid,
                                                    mattypeid,
                                                    bibstatusid
                                                ) VALUES (
                                                    :bibid,
                                                    :mattypeid,
                                                    '3'
                                                )"
                                        oraCmd.CommandText = strSql
                                        oraCmd.Parameters.Add("bibid", bibid)
                                        ' The enum value is written as two digits, so 3 becomes
                                        ' "03".
                                        oraCmd.Parameters.Add("mattypeid", CInt(mattypeid).ToString("00"))
                                        oraCmd.ExecuteNonQuery()
                                        oraCmd.Parameters.Clear()

                                    End If

                                    'ADD bibhistory
                                    strSql = "INSERT INTO lib_bibhistory (
                                                    pkey,
                                                    bibid,
                                                    officerid,
                                                    catactid,
                                                    locationid
                                                ) VALUES (
                                                    (select nvl(max(pkey),0)+1 from lib_bibhistory),
                                                    :bibid,
                                                    :officerid,
                                                    :catactid,
                                                    :locationid
                                                )"
                                    ' A history row is written for both new and merged bibs, with
                                    ' its key taken as the highest existing pkey plus one, or 1
                                    ' when the table is empty.
                                    oraCmd.CommandText = strSql
                                    oraCmd.Parameters.Add("bibid", bibid)
                                    oraCmd.Parameters.Add("officerid", Users.UserID)
                                    oraCmd.Parameters.Add("catactid", "40")
                                    oraCmd.Parameters.Add("locationid", LibConfig.LocationID.ToString)
                                    oraCmd.ExecuteNonQuery()
                                    oraCmd.Parameters.Clear()
                                End If

                                Dim dtItem As New DataTable
                                ' Rows returned here map acquisition fields to item fields for
                                ' this record type. They are read in the loop below to build one
                                ' value per item field.
                                dtItem = acqRecord.Getitemfields(Row.Cells(ColTypeID.Name).Value.ToString)

                                Dim dtItemAdd As New DataTable
                                Dim itemidLast As String = ""
                                Dim htx As New Hashtable
                                dtItemAdd.Columns.Add("ITEMID", GetType(String))
                                dtItemAdd.Columns.Add("itemfield", GetType(String))
                                dtItemAdd.Columns.Add("acqvalue", GetType(String))
                                ' Builds dtItemAdd with one row per item field, holding the value
                                ' taken from the acquisition details.
                                For Each drItem As DataRow In dtItem.Rows
                                    Dim itemid As String = drItem("itemid").ToString
                                    Dim acqfield As String = drItem("acqfield").ToString
                                    Dim itemfield As String = drItem("itemfield").ToString
                                    Dim acqvalue As String = ""
                                    Select Case acqfield
                                        Case "Author"
                                            acqvalue = dtAcqinfo.Rows(0)("Author").ToString
                                        Case "Budget"
                                            acqvalue = dtAcqinfo.Rows(0)("budgetname").ToString
                                        Case "Budgetunit"
                                            acqvalue = dtAcqinfo.Rows(0)("unitname").ToString
                                        Case "Closedate"
                                        Case "Closeofficer"
                                        Case "Closetime"
                                        Case "Coverprice"
                                            acqvalue = dtAcqinfo.Rows(0)("coverprice").ToString
                                        Case "createdate"
                                            acqvalue = dtAcqinfo.Rows(0)("createdate").ToString
                                        Case "Createofficer"
                                            acqvalue = dtAcqinfo.Rows(0)("createofficer").ToString
                                        Case "Createtime"
                                            acqvalue = dtAcqinfo.Rows(0)("createtime").ToString
                                        Case "Edition"
                                            acqvalue = dtAcqinfo.Rows(0)("edition").ToString
                                        Case "Expiredate"
                                            acqvalue = dtAcqinfo.Rows(0)("expiredate").ToString
                                        Case "Invoiceevdpath"
                                            acqvalue = dtAcqinfo.Rows(0)("invoiceevdpath").ToString
                                        Case "Invoicenumber"
                                            acqvalue = dtAcqinfo.Rows(0)("invoicenumber").ToString
                                        Case "ISN"
                                            acqvalue = dtAcqinfo.Rows(0)("isbnissn").ToString
                                        Case "Langcode"
                                            acqvalue = dtAcqinfo.Rows(0)("language").ToString
                                        Case "Location"
                                            acqvalue = dtAcqinfo.Rows(0)("locationid").ToString
                                        Case "Netprice"
                                            acqvalue = dtAcqinfo.Rows(0)("netprice").ToString
                                        Case "Note"
                                            acqvalue = dtAcqinfo.Rows(0)("note").ToString
                                        Case "Orderevdpath"
                                            acqvalue = dtAcqinfo.Rows(0)("orderevdpath").ToString
                                        Case "Ordernumber"
                                            acqvalue = dtAcqinfo.Rows(0)("ordernumber").ToString
                                        Case "Publisherid"
                                            acqvalue = dtAcqinfo.Rows(0)("publisher").ToString
                                        Case "Quantity"
                                            acqvalue = dtAcqinfo.Rows(0)("quantity").ToString
                                        Case "Reason"
                                            acqvalue = dtAcqinfo.Rows(0)("reason").ToString
                                        Case "Title"
                                            acqvalue = dtAcqinfo.Rows(0)("title").ToString
                                        Case "Unit"
                                            acqvalue = dtAcqinfo.Rows(0)("unit").ToString
                                        Case "Usersuggest"
                                            acqvalue = dtAcqinfo.Rows(0)("suggestname").ToString
                                        Case "Vendor"
                                            acqvalue = dtAcqinfo.Rows(0)("vendor").ToString
                                        Case "Year"
                                            acqvalue = dtAcqinfo.Rows(0)("year").ToString
                                    End Select
                                    If acqvalue.Length = 0 Then acqvalue = ""

                                    Dim strItemFilter As String = String.Format("itemfield = '{0}'", itemfield)
                                    Dim dvItem As New DataView(dtItemAdd, strItemFilter, "", DataViewRowState.CurrentRows)
                                    If dvItem.Count <> 0 Then
                                        For Each drvItem As DataRowView In dvItem
                                            Dim acqvaluex As String = drvItem.Row("acqvalue").ToString
                                            ' Hashtable.Add throws on a key it already holds, so
                                            ' it serves as a first-time test. The first repeat of
                                            ' an item field registers it in htx and prefixes "|"
                                            ' to the stored value, and later repeats append "|"
                                            ' plus their value.
                                            Try
                                                htx.Add(itemfield, itemfield)
                                                drvItem.Row("acqvalue") = String.Format("|{0}", acqvaluex)
                                            Catch ex As Exception
                                                drvItem.Row("acqvalue") = String.Format("{0}|{1}", acqvaluex, acqvalue)
                                            End Try

                                        Next
                                    Else
                                        dtItemAdd.Rows.Add(itemidLast, itemfield, acqvalue)
                                    End If
                                Next

                                Dim item As Int32 = 0
                                Dim itemskip As New ArrayList
                                ' Creates one item per unit of quantity, all attached to bibid. A
                                ' quantity of 3 gives three items with consecutive ids, and 0
                                ' gives none.
                                While item < CInt(Row.Cells(ColQuantity.Name).Value.ToString)
                                    'Update old tagid from tagid ex ITEMTEst |||||||||
                                    For Each de As DictionaryEntry In htx
                                        Dim filter As String = String.Format("itemfield = '{0}'", de.Key)
                                        Dim dv As New DataView(dtItemAdd, filter, "", DataViewRowState.CurrentRows)
                                        If dv.Count <> 0 Then
                                            For Each drvx As DataRowView In dv
                                                Dim vst As String = drvx.Row("acqvalue").ToString
                                                drvx.Row("acqvalue") = String.Format("{0}|", vst)
                                            Next
                                        End If
                                    Next

                                    ' Works like the bib id: "i00000050" becomes "i00000051". Each
                                    ' insert below is visible to the next MAX in this session, so
                                    ' the ids stay consecutive within the transaction.
                                    strSql = "select nvl(max(ITEMID), 'i00000000') as ITEMID from lib_item"
                                    oraCmd.CommandText = strSql
                                    dr = oraCmd.ExecuteReader()
                                    dr.Read()
                                    itemidLast = "i" & Format(CType(dr("ITEMID").ToString.Replace("i", ""), Integer) + 1, "00000000")
                                    dr.Close()
                                    Dim Item2 As New Hashtable
                                    ' Builds a field-to-value lookup for this item. The fields
                                    ' read below that are absent from the type's mapping become
                                    ' empty strings.
                                    For Each drItem2 As DataRow In dtItemAdd.Rows
                                        Item2.Add(drItem2("itemfield").ToString, drItem2("acqvalue").ToString)
                                    Next
                                    Dim COPY As String
                                    If Item2.ContainsKey("COPY") Then COPY = Item2("COPY").ToString Else COPY = ""
                                    Dim PRICE As String
                                    If Item2.ContainsKey("PRICE") Then PRICE = Item2("PRICE").ToString Else PRICE = ""
                                    Dim IMPORTNOTE As String
                                    If Item2.ContainsKey("IMPORTNOTE") Then IMPORTNOTE = Item2("IMPORTNOTE").ToString Else IMPORTNOTE = ""
                                    Dim LOCATIONID As String
                                    If Item2.ContainsKey("LOCATIONID") Then LOCATIONID = Item2("LOCATIONID").ToString Else LOCATIONID = ""
                                    Dim NOTE As String
                                    If Item2.ContainsKey("PUBLICNOTE") Then NOTE = Item2("PUBLICNOTE").ToString Else NOTE = ""
                                    Dim STAFFNOTE As String
                                    If Item2.ContainsKey("STAFFNOTE") Then STAFFNOTE = Item2("STAFFNOTE").ToString Else STAFFNOTE = ""
                                    Dim UNIT As String
                                    If Item2.ContainsKey("UNIT") Then UNIT = Item2("UNIT").ToString Else UNIT = ""
                                    ' Item class, current location and collection always come from
                                    ' local settings. The location does too when no mapped value
                                    ' is present.
                                    Dim ITEMCLASSID As String = LocalSettings.Default.CatDefaultItemclass
                                    Dim CURRENTLOCATIONID As String = LocalSettings.Default.CatDefaultCurrentLocation
                                    Dim ITEMSOURCEID As String = "1"
                                    Dim COLLECTIONID As String = LocalSettings.Default.CatDefaultCollection

                                    If LOCATIONID = "" Then
                                        LOCATIONID = LocalSettings.Default.CatDefaultLocation
                                    End If
                                    strSql = "INSERT INTO LIB_ITEM (
                                                    itemid,
                                                    bibid,
                                                    unit,
                                                    copy,
                                                    itemclassid,
                                                    locationid,
                                                    currentlocationid,
                                                    price,
                                                    itemsourceid,
                                                    countcheckout,
                                                    publicnote,
                                                    staffnote,
                                                    IMPORTNOTE,
                                                    COLLECTIONID,
                                                    ITEMSTATUSID
                                                ) VALUES (
                                                    :itemid,
                                                    :bibid,
                                                    :unit,
                                                    :copy,
                                                    :itemclassid,
                                                    :locationid,
                                                    :currentlocationid,
                                                    :price,
                                                    :itemsourceid,
                                                    '0',
                                                    :publicnote,
                                                    :staffnote,
                                                    :importnote,
                                                    :collectionid,
                                                    '3'
                                                )"
                                    ' Each item is inserted with status '3', a checkout count of
                                    ' '0' and item source "1".
                                    oraCmd.CommandText = strSql
                                    oraCmd.Parameters.Add("itemid", itemidLast)
                                    oraCmd.Parameters.Add("bibid", bibid)
                                    oraCmd.Parameters.Add("unit", UNIT)
                                    oraCmd.Parameters.Add("copy", COPY)
                                    oraCmd.Parameters.Add("itemclassid", ITEMCLASSID)
                                    oraCmd.Parameters.Add("locationid", LOCATIONID)
                                    oraCmd.Parameters.Add("currentlocationid", CURRENTLOCATIONID)
                                    oraCmd.Parameters.Add("price", PRICE)
                                    oraCmd.Parameters.Add("itemsourceid", ITEMSOURCEID)
                                    oraCmd.Parameters.Add("publicnote", NOTE)
                                    oraCmd.Parameters.Add("staffnote", STAFFNOTE)
                                    oraCmd.Parameters.Add("importnote", IMPORTNOTE)
                                    oraCmd.Parameters.Add("collectionid", COLLECTIONID)
                                    oraCmd.ExecuteNonQuery()
                                    oraCmd.Parameters.Clear()
                                    acqRecord.saveItemHistory(itemidLast, 41)

                                    ' Links the acquisition record to the bib and to the new item,
                                    ' one row per item created.
                                    strSql = "INSERT INTO LIB_ACQRECPRECATE (
                                                    acqrecid,
                                                    bibid,
                                                    itemid
                                                ) VALUES (
                                                    :acqrecid,
                                                    :bibid,
                                                    :itemid
                                                )"
                                    oraCmd.CommandText = strSql
                                    oraCmd.Parameters.Add("acqrecid", ACQRECid)
                                    oraCmd.Parameters.Add("bibid", bibid)
                                    oraCmd.Parameters.Add("itemid", itemidLast)
                                    oraCmd.ExecuteNonQuery()
                                    oraCmd.Parameters.Clear()
                                    item = item + 1
                                End While
                            End If
                            '35-2
                            Dim SGID As String = acqRecord.GetSGIDFROMACQREC(ACQCODE)
                            If SGID <> "" Then
                                strSql = "UPDATE lib_acqsuggestion
                                                SET
                                                    sgstatus = :sgstatus
                                                WHERE
                                                    sgid = :sgid"
                                oraCmd.CommandText = strSql
                                oraCmd.Parameters.Add("sgstatus", "907")
                                oraCmd.Parameters.Add("sgid", SGID)
                                oraCmd.ExecuteNonQuery()
                                oraCmd.Parameters.Clear()
                            End If
                            ' Everything above for this row becomes permanent only here. A failure
                            ' at any earlier step rolls back the whole row.
                            oraTrans.Commit()
                            ' Rec is counted after the commit. The catch reads it to decide
                            ' whether the edit header must be written again.
                            Rec = Rec + 1

                            ' saveIndex runs after the commit and only for bibs built in this run.
                            ' Bibs that were joined through BIB or SETMASTER are not indexed again
                            ' here.
                            If Not bibIDinsert Then
                                acqRecord.saveIndex(bibid)
                            End If

                            Row.Cells(ColImgState.Name).Value = New Bitmap(My.Resources.Complete16)

                            ' Only committed records reach this line, so Rejectlist holds exactly
                            ' the records whose transaction succeeded.
                            Me.Rejectlist.Add(ACQRECid)

                        Catch ex As Exception
                            ' Undoes this row's writes. If no row has committed yet, the edit
                            ' header written in this transaction was also undone, so First is
                            ' re-armed and the next row writes the header again.
                            oraTrans.Rollback()
                            If Rec = 0 Then
                                First = True
                            End If
                            Row.Cells(ColImgState.Name).Value = New Bitmap(My.Resources.Incomplete16)

                            If Not errMessage Then
                                dgvSlashRecord.Columns(ColMessage.Name).Visible = True
                                errMessage = True
                            End If
                            Row.Cells(ColMessage.Name).Value = String.Format("{0}", ex.Message)
                        Finally
                            ' Runs after both the commit path and the rollback path, so the
                            ' connection is closed before the next row opens it again.
                            dbExec.CloseConn(oraConn)
                        End Try
                    Else
                        'Not open oracle
                        Row.Cells(ColImgState.Name).Value = New Bitmap(My.Resources.Incomplete16)
                        If Not errMessage Then
                            dgvSlashRecord.Columns(ColMessage.Name).Visible = True
                            errMessage = True
                        End If
                        Row.Cells(ColMessage.Name).Value = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
                    End If

                End If

            Next
            ' With errors, choosing OK returns False so the dialog stays open and the message
            ' column can be read, while Cancel returns True. With no errors, Rec is 0 only when
            ' the grid had no rows, and the result then stays False.
            If errMessage Then
                If MessageBox.Show(getMessage("ตรวจสอบรายละเอียดข้อผิดพลาดหรือไม่"), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> DialogResult.OK Then
                    SlashBudgetUnit = True ' แก้ปัญหา dialog tab ข้างใน สามารถ ปิดได้ตรง line แต่ ทำให้หน้า dtlrecord ปิดซ้อน แก้ submitdialog ด้วย  
                End If
            Else
                If Rec <> 0 Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SlashBudgetUnit = True
                End If
            End If

        Catch ex As Exception
            ' Reached for failures outside a row's transaction, such as an unknown type or an
            ' empty budget lookup. Rows committed before the failure keep their changes.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SlashBudgetUnit = False
        End Try
    End Function

    ''' <summary>
    ''' Processing starts from Shown, so the filled grid is on screen first. A True result sets
    ''' DialogResult, which closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub DlgSlashDetail_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If type = SlashType.Slash Then
            If loaded AndAlso SlashBudgetUnit() Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            dgvSlashRecord.Columns(ColImgState.Name).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the pipe-joined before and after snapshots of the record and binds them to oraCmd. It
    ''' returns the INSERT text, which the caller must execute and then clear. An empty record
    ''' lookup makes Rows(0) throw, which rolls back the row.
    ''' </summary>
    Private Function EditTransactionHistory(oraCmd As OracleCommand, ACQRECID As String, frist As Boolean, Editid As String, CreDate As String, CreTime As String, CLOSEOFFICER As String, CLOSEDATE As String, CLOSETIME As String, Optional VTCID As String = "") As String
        Dim Conn As New DbExecute
        Dim predata As String = ""
        Dim postdata As String = ""
        Dim strSql As String = ""
        Dim dt As New DataTable
        Dim votPre As Boolean = False
        Dim votPost As Boolean = False
        dt = acqRecord.GetDataACQRECORD(ACQRECID)
        ' Fields follow the column order of GetDataACQRECORD. Apart from the two prices and
        ' ACQRECSTATUSID, each column is written as its plain string form, as in Case Else, with
        ' nulls written as empty.
        For Each col As DataColumn In dt.Columns
            If votPre Then
                predata &= "|"
            Else
                votPre = True
            End If
            Select Case col.ToString
                Case "CREATEDATE"
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "CREATETIME"
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "COVERPRICE"
                    ' Prices are formatted "##0.00", so 1250.5 becomes "1250.50" with no group
                    ' separator. A null cover price is written as empty; a null net price makes
                    ' CDec throw, which rolls back the row.
                    predata &= String.Format("{0}", If(IsDBNull(dt.Rows(0)(col.ToString)), "", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00")))
                Case "NETPRICE"
                    predata &= String.Format("{0}", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00"))
                Case "ACQRECCODE"
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "ACQRECSOURCEID"
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "ACQRECSTATUSID"
                    ' The two snapshots differ only in the status column: "1" before and "2"
                    ' after. For columns ACQRECCODE, NETPRICE and ACQRECSTATUSID holding "A01",
                    ' 1250.5 and 1, predata is "A01|1250.50|1" and postdata is "A01|1250.50|2".
                    predata &= "1"
                Case "CREATEOFFICER"
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case Else
                    predata &= String.Format("{0}", dt.Rows(0)(col.ToString))
            End Select

        Next
        For Each col As DataColumn In dt.Columns
            If votPost Then
                postdata &= "|"
            Else
                votPost = True
            End If
            Select Case col.ToString
                Case "CREATEDATE"
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "CREATETIME"
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "COVERPRICE"
                    postdata &= String.Format("{0}", If(IsDBNull(dt.Rows(0)(col.ToString)), "", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00")))
                Case "NETPRICE"
                    postdata &= String.Format("{0}", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00"))
                Case "ACQRECCODE"
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "ACQRECSOURCEID"
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case "ACQRECSTATUSID"
                    postdata &= "2"
                Case "CREATEOFFICER"
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
                Case Else
                    postdata &= String.Format("{0}", dt.Rows(0)(col.ToString))
            End Select
        Next
        ' A non-empty VTCID is appended as a final field to both snapshots. The caller passes
        ' PublicVar.VirtualID here.
        If VTCID.Length <> 0 Then
            predata &= String.Format("|{0}", VTCID)
            postdata &= String.Format("|{0}", VTCID)
        End If

        ' Each snapshot row is linked to the record and to the shared edit id, and edittransacid
        ' is the fixed value '1'.
        strSql = "INSERT INTO LIB_ACQRECEDITTRANSAC (
                                    edittransacid,
                                    predata,
                                    postdata,
                                    acqrecid,
                                    editid
                                ) VALUES (
                                    '1',
                                    :predata,
                                    :postdata,
                                    :acqrecid,
                                    :editid
                                )"
        oraCmd.Parameters.Add("predata", predata)
        oraCmd.Parameters.Add("postdata", postdata)
        oraCmd.Parameters.Add("acqrecid", ACQRECID)
        oraCmd.Parameters.Add("editid", Editid)
        Return strSql
    End Function
    ''' <summary>
    ''' Binds the run's single edit-history header and returns its INSERT text. The caller executes
    ''' it once, when First is set.
    ''' </summary>
    Private Function EditTransaction(oraCmd As OracleCommand, Editid As String, CreDate As String, CreTime As String) As String
        Dim Conn As New DbExecute
        Dim strSql As String = ""
        Dim strRecXMLRaw As String = ""
        Dim OFFICER As String = Users.UserID
        ' The header takes the run's edit id, date and time, the current user as officer, and the
        ' fixed values '4' for editformat and '1' for editflag.
        strSql = "INSERT INTO LIB_ACQRECEDITHISTORY (
                                    editid,
                                    editdate,
                                    edittime,
                                    editformat,
                                    editflag,
                                    officerid
                                ) VALUES (
                                    :editid,
                                    :editdate,
                                    :edittime,
                                    '4',
                                    '1',
                                    :officerid
                                )"
        oraCmd.Parameters.Add("editid", Editid)
        oraCmd.Parameters.Add("editdate", CreDate)
        oraCmd.Parameters.Add("edittime", CreTime)
        oraCmd.Parameters.Add("officerid", OFFICER)
        Return strSql

    End Function

End Class
