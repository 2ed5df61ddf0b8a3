''' <summary>
''' Shows a record's field values before and after a change as grid rows of label, old value and new
''' value. datainfomation walks the Cols keys and reads both values straight from the two
''' hashtables. RollbackDatainfo walks the lower-case colRollback keys and formats prices and the
''' complete flag. For ID fields it calls reDisplay, which takes the old display name from the first
''' row of a DataTable and looks up the new name in the database. ColMark should be set before
''' either fill method runs, because it decides which rows get their value cells tinted.
''' </summary>
Public Class DlginfoUpdate
    ''' <summary>
    ''' Passed to ConDate only, when the expiry date is formatted in datainfomation.
    ''' </summary>
    Private Lang As String = "tha"
    ''' <summary>
    ''' Used only for its ConDate method on the expiry-date row.
    ''' </summary>
    Private acqRecord As ACQ_RECORD = New ACQ_RECORD()
    Private Cols As String()
    Private colRollback As String()
    Public Sub New()
        ' Each label is the name minus its "Col" prefix, so "ColTitle" shows as "Title" and
        ' "RecTypeID" stays whole. The names are those of the worklist grid's columns and are the
        ' keys looked up in both hashtables and in ColMark.
        Cols = {"RecTypeID", "ColRecTypeName", "ColACQID", "ColAcqCode", "ColPrio_ID", "ColPrio", "ColTitle", "ColAuthor", "ColISN", "ColLangcode_ID", "ColLanguage", "ColPublisher_ID", "ColPublisher", "ColYear", "ColEdition", "ColUnit", "ColCopy", "ColExpiredate", "ColLocation_ID", "ColLocation", "ColReason", "ColVendor_ID", "ColVendor", "ColCoverPrice", "ColNetPrice", "ColQuantity", "ColBudget_ID", "ColBudget", "ColUnitID_ID", "ColUnitName", "ColNote", "ColUserID", "ColSuggestionPerson", "ColOnum", "ColOEvi", "ColINum", "ColIEvi", "ColProcessID", "ColProcess"}
        ' Keys used by RollbackDatainfo, in display order; the values in both hashtables must be
        ' stored under these lower-case names.
        colRollback = {"acqreccode", "acqrecsourceid", "acqrecstatusid", "acqrectypeid", "author", "budgetid", "completeflag", "coverprice", "createdate", "createofficer", "createtime", "edition", "expiredate", "invoiceevdpath", "invoicenumber", "isbnissn", "langcode", "locationid", "name", "netprice", "note", "orderevdpath", "ordernumber", "prioid", "processid", "publisherid", "quantity", "reason", "unit", "unitid", "userid", "vdid", "year"}
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Keys wrapped in slashes, e.g. "/ColTitle/ColYear/"; a key is marked when "/key/" occurs in
    ''' it, and neighbours may share a slash, so that example marks both ColTitle and ColYear. InStr
    ''' returns 0 when this is Nothing, so then no row is tinted.
    ''' </summary>
    Public Property ColMark As String
    ''' <summary>
    ''' Adds one row per Cols key; rows are styled by index i counted from 0, so the grid must be
    ''' empty when this starts. A key missing from a hashtable leaves that cell blank.
    ''' </summary>
    Public Sub datainfomation(infoOld As Hashtable, infoNew As Hashtable)
        Dim i As Integer = 0
        Dim colorChange = Color.FromArgb(174, 205, 220)
        For Each row In Cols

            If row <> "ColExpiredate" Then

                dgvinfo.Rows.Add(row.Substring(If(row.StartsWith("Col"), 3, 0)), infoOld(row), infoNew(row))

            Else
                ' Both hashtables must hold a non-null value under "ColExpiredate", since ToString
                ' is called on it before the value reaches ConDate.
                dgvinfo.Rows.Add(row.Substring(3), acqRecord.ConDate(infoOld(row).ToString, "Month", Lang, ""), acqRecord.ConDate(infoNew(row).ToString, "Month", Lang, ""))
            End If

            ' InStr is case-sensitive here, so the keys in ColMark must match the Cols spelling
            ' exactly.
            If InStr(ColMark, $"/{row}/") > 0 Then
                dgvinfo.Rows.Item(i).Cells(2).Style.BackColor = colorChange
                dgvinfo.Rows.Item(i).Cells(1).Style.BackColor = colorChange
            End If
            ' The label column is always dark with white text, whether or not the row is marked.
            dgvinfo.Rows.Item(i).Cells(0).Style.BackColor = Color.DimGray
            dgvinfo.Rows.Item(i).Cells(0).Style.ForeColor = Color.White
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' dataflag's first row supplies the stored display names of the old values (complete,
    ''' budgetname, priority, username and so on), so it needs at least one row and those columns.
    ''' As in datainfomation, rows are styled by an index from 0, which assumes an empty grid.
    ''' </summary>
    Public Sub RollbackDatainfo(infoOld As Hashtable, infoNew As Hashtable, dataflag As DataTable)
        Dim i As Integer = 0
        Dim colorChange = Color.FromArgb(174, 205, 220)
        ' Invariant-culture title casing gives the same label on any machine, e.g. "completeflag"
        ' becomes "Completeflag" and "budget unit" becomes "Budget Unit".
        Dim myTI As System.Globalization.TextInfo = System.Globalization.CultureInfo.InvariantCulture.TextInfo
        Dim strSQL = ""
        Dim colname = ""
        With dataflag
            For Each row In colRollback
                Select Case row
                    Case "completeflag"
                        ' If the flag is unchanged, the stored text shows on both sides; otherwise
                        ' the new side always reads "InComplete", whatever the new flag value is.
                        If infoOld(row).ToString = infoNew(row).ToString Then
                            dgvinfo.Rows.Add(myTI.ToTitleCase(row), .Rows(0).Item("complete").ToString, .Rows(0).Item("complete").ToString)
                        Else
                            dgvinfo.Rows.Add(myTI.ToTitleCase(row), .Rows(0).Item("complete").ToString, "InComplete")
                        End If
                    Case "budgetid"
                        colname = "budgetname"
                        ' Each lookup quotes the new ID through SqlLiteral; the query runs only if
                        ' reDisplay finds the old and new IDs differ.
                        strSQL = $"select BUDGETNAME from lib_acqrecbudget where budgetid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, "budget")
                    Case "prioid"
                        colname = "priority"
                        strSQL = $"select priority from lib_acqrecprio Where prioid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "createofficer"
                        colname = "username"
                        strSQL = $"select username from lib_ptofficer Where officerid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "unitid"
                        colname = "unitname"
                        strSQL = $"select UNITNAME from LIB_ACQRECUNIT where unitid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, "budget unit")
                    Case "publisherid"
                        colname = "publisher"
                        ' The name is the Thai vendor name, falling back to the English one, only
                        ' when the vendor is flagged as a publisher.
                        strSQL = $"SELECT
                                        (
                                            CASE
                                                WHEN pub.publisherflag = 1 THEN
                                                    nvl(pub.vdnameth, pub.vdnameeng)
                                                ELSE
                                                    ''
                                            END
                                        ) AS publisher
                                    FROM
                                        lib_acqvendor pub
                                    WHERE
                                        pub.vdid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "vdid"
                        colname = "vendor"
                        strSQL = $"SELECT
                                       (
                                            CASE
                                                WHEN vd.vendorflag = 1 THEN
                                                    nvl(vd.vdnameth, vd.vdnameeng)
                                                ELSE
                                                    ''
                                            END
                                        ) AS vendor
                                    FROM
                                        lib_acqvendor vd
                                    WHERE
                                        vd.vdid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "acqrecsourceid"
                        colname = "acqrecsource"
                        strSQL = $"SELECT acqrecsource FROM lib_acqrecsource WHERE acqrecsourceid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "langcode"
                        colname = "language"
                        ' Quotes are doubled inline instead of via SqlLiteral, and the match uses
                        ' LIKE, so % or _ in a language code act as wildcards.
                        strSQL = $"SELECT nvl(lnc.langnameeng, lnc.langnamethai) AS language FROM lib_language lnc WHERE lnc.langcode LIKE '{Convert.ToString(infoNew(row)).Replace("'", "''")}'"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "acqrectypeid"
                        colname = "typename"
                        strSQL = $"SELECT nvl(rt.rectypenamethai, rt.rectypenameeng) AS typename FROM lib_acqrectype rt WHERE rt.ACQRECTYPEID = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "locationid"
                        colname = "locationname"
                        strSQL = $"SELECT nvl(lc.locationnamethai, lc.locationnameeng) AS locationname FROM lib_location lc WHERE lc.LOCATIONID = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, "location")
                    Case "processid"
                        colname = "processname"
                        strSQL = $"SELECT processname FROM lib_acqrecprocess WHERE PROCESSID = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "userid"
                        colname = "suggestname"
                        strSQL = $"SELECT nvl(fnamethai, fnameeng) AS suggestname FROM LIB_PTMEMBER Where MEMBERID = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "acqrecstatusid"
                        colname = "acqrecstatus"
                        strSQL = $"select ACQRECSTATUS from lib_acqrecstatus where acqrecstatusid = {SqlLiteral(infoNew(row))}"
                        reDisplay(colname, row, infoOld, infoNew, dataflag, strSQL, colname)
                    Case "coverprice"
                        ' CDec fails on a null or non-numeric value; 1234.5 becomes "1,234.50",
                        ' using the current culture's separators.
                        dgvinfo.Rows.Add(myTI.ToTitleCase(row), Format(CDec(infoOld(row)), "#,##0.00"), Format(CDec(infoNew(row)), "#,##0.00"))
                    Case "netprice"
                        dgvinfo.Rows.Add(myTI.ToTitleCase(row), Format(CDec(infoOld(row)), "#,##0.00"), Format(CDec(infoNew(row)), "#,##0.00"))
                    Case "isbnissn"
                        ' ToTitleCase leaves all-capital words alone, so the label stays "ISN" and
                        ' not the key name.
                        dgvinfo.Rows.Add(myTI.ToTitleCase("ISN"), infoOld(row), infoNew(row))
                    Case Else
                        ' Other keys show their raw values under the title-cased key, e.g.
                        ' "createdate" becomes "Createdate".
                        dgvinfo.Rows.Add(myTI.ToTitleCase(row), infoOld(row), infoNew(row))

                End Select
                ' The keys here are the lower-case colRollback names, so ColMark must be written
                ' as e.g. "/budgetid/" for this method, not "/ColBudget/".
                If InStr(ColMark, $"/{row}/") > 0 Then
                    dgvinfo.Rows.Item(i).Cells(2).Style.BackColor = colorChange
                    dgvinfo.Rows.Item(i).Cells(1).Style.BackColor = colorChange
                End If
                dgvinfo.Rows.Item(i).Cells(0).Style.BackColor = Color.DimGray
                dgvinfo.Rows.Item(i).Cells(0).Style.ForeColor = Color.White
                i += 1
            Next
        End With
    End Sub
    ''' <summary>
    ''' The label is renamecol when given, else col, title-cased in both cases. The old cell is
    ''' always dataflag's first-row colname value. If the old and new values have equal text, that
    ''' same name fills both cells with no query. Otherwise strSQL runs; its result fills the new
    ''' cell, or the raw new ID does when the result is an empty string.
    ''' </summary>
    Public Sub reDisplay(colname As String, col As String, infoOld As Hashtable, infoNew As Hashtable, dataflag As DataTable, strSQL As String, Optional renamecol As String = "")
        Dim myTI As System.Globalization.TextInfo = System.Globalization.CultureInfo.InvariantCulture.TextInfo
        Dim result = ""
        ' A new DbExecute is made on each call, so one runs for every ID field that changed.
        Dim db = New BelsaVik.Database.DbExecute
        With dataflag
            If infoOld(col).ToString = infoNew(col).ToString Then
                dgvinfo.Rows.Add(IIf(renamecol.Length = 0, myTI.ToTitleCase(col), myTI.ToTitleCase(renamecol)), .Rows(0).Item(colname).ToString, .Rows(0).Item(colname).ToString)
            Else
                result = db.GetResult(strSQL)
                If result <> "" Then
                    dgvinfo.Rows.Add(IIf(renamecol.Length = 0, myTI.ToTitleCase(col), myTI.ToTitleCase(renamecol)), .Rows(0).Item(colname).ToString, result)
                Else
                    dgvinfo.Rows.Add(IIf(renamecol.Length = 0, myTI.ToTitleCase(col), myTI.ToTitleCase(renamecol)), .Rows(0).Item(colname).ToString, infoNew(col))
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Doubles any single quote and wraps the value in quotes, e.g. O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Shared Function SqlLiteral(value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub DlginfoUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the grid's default selection so the first row's colours are not hidden by the
        ' selection highlight.
        dgvinfo.ClearSelection()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
