' Shared helpers for the cataloging screens. They log item and bib actions in Oracle and, for
' chosen action codes, queue the bib for reindexing through lib_bibindex. They keep a per-record
' edit lock in lib_bibhandle, build MARC (ISO 2709 layout) records from a worksheet grid or from
' stored leader and field rows, and turn MARC fields into a normalized comparison key. UpdateIndex
' pushes one record to up to three search indexes. Each database call uses a fresh DbExecute and
' reads GetError right after each statement, showing a coded warning '02.formID.subID.step'.
' deleteBibHandle removes only a lock row held under the current user's officer id, such as one
' written by checkBibHandle.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Module GlobalFunction
    Private Const formID As Integer = 0
    ''' <summary>
    ''' Shared statement buffer: each method assigns it fresh before building its SQL, so no text
    ''' carries over between calls.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' Logs an item action as the current officer at the configured location, then flags the item's
    ''' bib record for reindexing, but only for action codes 5 to 7, 24 and 37. A failed history
    ''' insert is reported but does not stop the reindex step.
    ''' </summary>
    Public Sub saveItemHistory(ByVal itemid As String, ByVal action As Integer)
        Const subID As Integer = 1
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "insert into lib_itemhistory(pkey, itemid, officerid, catactid, locationid) "
        ' The key is computed inside the insert as the largest existing pkey plus one, so it
        ' starts at 1 on an empty table; the action code is stored as text.
        strSQL &= "values((select nvl(max(pkey),0)+1 from lib_itemhistory), :ItemID, :Officer, :ActID, :Location)"
        Dim params() As BelsaVik.Database.SQLParam = {
            New BelsaVik.Database.SQLParam(":ItemID", itemid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":ActID", action.ToString, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Location", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)
        }
        ' Execute reports failure only through GetError, which is read right after each statement.
        dbg.Execute(strSQL, params)

        Dim errDb As String = dbg.GetError
        If errDb <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Any code outside the listed ones ends here with only the history row written; for
        ' example, action 8 stops here and action 6 continues.
        Select Case action
            Case 5 To 7, 24, 37
            Case Else
                Exit Sub
        End Select
        strSQL = "select bibid from lib_item where itemid=:itemid "
        ' GetResult returns the item's bibid, which keys the merge below.
        Dim bibid As String = dbg.GetResult(strSQL, New SQLParam() {New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)})

        ' The merge upserts one lib_bibindex row. An existing row gets indexsolr and skipsolr
        ' reset to 0 and indexmode 2; a missing row is inserted with indexmode 2. The bib id
        ' appears twice in the statement, so two parameter names carry it.
        strSQL = "merge into lib_bibindex using dual on (bibid=:bibid) "
        strSQL &= "when matched then update set indexsolr=0, skipsolr=0, indexmode=2 "
        strSQL &= "when not matched then insert(bibid, indexmode) values(:insbib, 2)"
        params = {
            New BelsaVik.Database.SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":insbib", bibid, OracleDbType.Varchar2, 100)
        }
        dbg.Execute(strSQL, params)

        errDb = dbg.GetError
        If errDb <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "2") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Logs a bib action the same way as saveItemHistory, then queues the record in lib_bibindex.
    ''' The action code picks the indexmode, and all three index and skip flag pairs are reset.
    ''' </summary>
    Public Sub saveBibHistory(ByVal bibid As String, ByVal action As Integer)
        Const subID As Integer = 2
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "insert into lib_bibhistory(pkey, bibid, officerid, catactid, locationid) "
        strSQL &= "values((select nvl(max(pkey),0)+1 from lib_bibhistory), :BibID, :Officer, :ActID, :Location)"
        Dim params() As BelsaVik.Database.SQLParam = {
            New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":ActID", action.ToString, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Location", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)
        }
        dbg.Execute(strSQL, params)

        Dim errDb As String = dbg.GetError
        If errDb <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Cleared so that the check after the Select can tell whether any case matched.
        strSQL = ""
        ' Codes 1, 23 and 32 give mode 1; codes 2, 4, 33, 35 and 42 give mode 2; code 3 gives mode
        ' 3. For example, action 35 updates an existing row to indexmode 2 or inserts (bibid, 2).
        Select Case action
            Case 1, 23, 32
                strSQL = "merge into lib_bibindex using dual on (bibid=:bibid) "
                strSQL &= "when matched then update set indexapp=0, indexsolr=0, indexz39=0, skipapp=0, skipsolr=0, skipz39=0, indexmode=1 "
                strSQL &= "when not matched then insert(bibid, indexmode) values(:insbib, 1)"
            Case 2, 4, 33, 35, 42
                strSQL = "merge into lib_bibindex using dual on (bibid=:bibid) "
                strSQL &= "when matched then update set indexapp=0, indexsolr=0, indexz39=0, skipapp=0, skipsolr=0, skipz39=0, indexmode=2 "
                strSQL &= "when not matched then insert(bibid, indexmode) values(:insbib, 2)"
            Case 3
                strSQL = "merge into lib_bibindex using dual on (bibid=:bibid) "
                strSQL &= "when matched then update set indexapp=0, indexsolr=0, indexz39=0, skipapp=0, skipsolr=0, skipz39=0, indexmode=3 "
                strSQL &= "when not matched then insert(bibid, indexmode) values(:insbib, 3)"
        End Select
        ' Any other action code leaves only the history row.
        If strSQL = "" Then
            Exit Sub
        End If

        params = {
            New BelsaVik.Database.SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":insbib", bibid, OracleDbType.Varchar2, 100)
        }
        dbg.Execute(strSQL, params)

        errDb = dbg.GetError
        If errDb <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "2") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Tries to claim the lib_bibhandle lock on a bib for the current user and returns True when
    ''' that user may edit. There are three outcomes: with no holder, a new handle is inserted; with
    ''' the same user, only the stored client IP is refreshed; with another user, the handle is
    ''' taken over only once it is at least TimeHandle minutes old.
    ''' </summary>
    Public Function checkBibHandle(ByVal bibid As String) As Boolean
        Const subID As Integer = 2
        Dim errDb As String = ""
        Dim loginid As String = ""
        Dim usetime As String = ""
        Dim officer As String = ""
        Dim dbg As New BelsaVik.Database.DbExecute

        ' The join yields the holder's officer id, the stored date and time concatenated as
        ' yyyyMMddHHmmss, and the member's two names for the warning text.
        strSQL = "select a.officerid, a.usebibdate||a.usebibtime usetime, c.fnamethai||' '||c.fnameeng name "
        strSQL &= "from lib_bibhandle a, lib_ptofficer b, lib_ptmember c "
        strSQL &= "where a.officerid=b.officerid and b.memberid=c.memberid and a.bibid=:BibID "
        Dim row As DataTable = dbg.GetRows(strSQL, New SQLParam() {New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)})
        ' A Nothing result with no reported error falls through with loginid empty, so the record
        ' is treated as unheld and a new handle is inserted.
        If row Is Nothing Then
            errDb = dbg.GetError
            If errDb <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        ElseIf row.Rows.Count > 0 Then
            ' Only the first row is read, and the handle is looked up by bibid alone.
            loginid = row.Rows(0)("officerid").ToString
            usetime = row.Rows(0)("usetime").ToString
            officer = row.Rows(0)("name").ToString
        End If

        If loginid = "" Then
            Return saveBibHandle(bibid)
        ElseIf loginid = BelsaVik.Member.Users.UserID Then
            strSQL = "update lib_bibhandle set ipaddress=:IPAddress "
            strSQL &= "where bibid=:BibID and officerid=:Officer "
            Dim params() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100)
            }
            dbg.Execute(strSQL, params)

            errDb = dbg.GetError
            If errDb <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "2") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return errDb = ""
        Else
            ' CInt throws if the parameter text is not numeric. A value of 0 is replaced by a
            ' 5-minute limit.
            Dim timehandle As Integer = CInt(BelsaVik.Parameters.getParam("TimeHandle"))
            If timehandle = 0 Then timehandle = 5
            Dim oldDt As DateTime = DateTime.ParseExact(usetime, "yyyyMMddHHmmss", System.Globalization.CultureInfo.CurrentCulture)
            ' Age is measured against server time, not the local clock. The time is fetched with
            ' the Oracle format mask and parsed with the matching .NET mask.
            Dim newDt As DateTime = DateTime.ParseExact(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddHH24miss", True), "yyyyMMddHHmmss", System.Globalization.CultureInfo.CurrentCulture)
            ' Counts whole minutes between the two stamps. With TimeHandle 0 the limit is 5: a
            ' lock 3 minutes old blocks and names the holder, while one 7 minutes old is taken
            ' over.
            Dim minute As Long = DateDiff(DateInterval.Minute, oldDt, newDt)
            If minute < timehandle Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "3") & vbCrLf & BelsaVik.MessageLanguage.getMessage(GetType(GlobalFunction), "ระเบียนดังกล่าวกำลังใช้งานอยู่โดย {0}", officer), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Reassigns the handle to the current user. Filtering on the old holder's id limits
            ' the change to the row that was read above.
            strSQL = "update lib_bibhandle set ipaddress=:IPAddress, officerid=:Officer "
            strSQL &= "where bibid=:BibID and officerid=:LoginID "
            Dim params() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":LoginID", loginid, OracleDbType.Varchar2, 100)
            }
            dbg.Execute(strSQL, params)

            errDb = dbg.GetError
            If errDb <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "4") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return errDb = ""
        End If
    End Function

    ''' <summary>
    ''' Inserts the current user's handle for a record with no holder and returns True when no
    ''' database error was reported.
    ''' </summary>
    Private Function saveBibHandle(ByVal bibid As String) As Boolean
        Const subID As Integer = 4
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "insert into lib_bibhandle(bibid, officerid, ipaddress) "
        strSQL &= "values(:BibID, :Officer, :IPAddress)"
        Dim params() As BelsaVik.Database.SQLParam = {
            New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100)
        }
        dbg.Execute(strSQL, params)

        Dim errDb As String = dbg.GetError
        If errDb <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, subID, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return errDb = ""
    End Function

    ''' <summary>
    ''' Releases the lock only when the current user holds it; another officer's handle stays in
    ''' place, and no error is shown.
    ''' </summary>
    Public Sub deleteBibHandle(ByVal bibid As String)
        Const subID As Integer = 5
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "delete from lib_bibhandle where bibid=:BibID and officerid=:Officer "
        Dim params() As BelsaVik.Database.SQLParam = {
            New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100)
        }
        dbg.Execute(strSQL, params)
    End Sub

    ''' <summary>
    ''' Maps leader positions 06 and 07 to a material type, testing branches in order so the first
    ''' match wins. IsMatch tests whether the string contains any listed letter, ignoring case. For
    ''' example, 06 'a' with 07 's' gives Serial, 06 'a' with 07 'm' gives Book, and 06 'a' with 07
    ''' 'x', or any unlisted 06, stays Other.
    ''' </summary>
    Public Function getMatType(ByVal leader06 As String, ByVal leader07 As String) As BelsaVik.MatType
        Dim matTypeValue As BelsaVik.MatType = BelsaVik.MatType.Other
        If Regex.IsMatch(leader06, "[cdij]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Music
        ElseIf Regex.IsMatch(leader06, "[ef]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Map
        ElseIf Regex.IsMatch(leader06, "[gkor]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Visual
        ElseIf Regex.IsMatch(leader06, "[m]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Computer
        ElseIf Regex.IsMatch(leader06, "[p]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Mixed
        ElseIf Regex.IsMatch(leader06, "[t]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Book
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso Regex.IsMatch(leader07, "[acdm]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Book
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso Regex.IsMatch(leader07, "[bis]", RegexOptions.IgnoreCase) Then
            matTypeValue = BelsaVik.MatType.Serial
        End If

        Return matTypeValue
    End Function

    ''' <summary>
    ''' Reads the stored mattypeid of a bib and casts it to MatType. It warns and falls back to
    ''' Other only when the query returns empty and GetError reports a problem.
    ''' </summary>
    Public Function getMatType(ByVal bibid As String) As BelsaVik.MatType
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "select mattypeid from lib_bibinfo where bibid=:BibID "
        Dim result As String = dbg.GetResult(strSQL, New SQLParam() {New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)})
        If result = "" Then
            Dim errDb As String = dbg.GetError
            If errDb <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", 0, 0, 7, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return BelsaVik.MatType.Other
            End If
        End If
        ' CInt throws on non-numeric text; the number is cast to the enum as it stands.
        Return CType(CInt(result), BelsaVik.MatType)
    End Function

    ''' <summary>
    ''' Converts a display field to MARC transmission form. For data fields (tag above '009' as a
    ''' string compare), each SubfieldCode followed by a code character and at least one more
    ''' character becomes 0x1F. With '$' as SubfieldCode, '$aTitle$bSub' becomes 0x1F 'aTitle' 0x1F
    ''' 'bSub'. Control fields pass through unchanged, and addRS appends the 0x1E field terminator.
    ''' </summary>
    Public Function Disp2Marc(ByVal tag As String, ByVal str As String, Optional addRS As Boolean = True) As String
        Dim strBuilder As String = str
        If tag > "009" Then
            ' The code character must be a digit or letter followed by data, so a trailing bare
            ' '$a' is left as it is.
            strBuilder = Regex.Replace(strBuilder, "(\" & BelsaVik.Library.LibConfig.SubfieldCode & ")([0-9a-z][^\" & BelsaVik.Library.LibConfig.SubfieldCode & "]+)", ChrW(31) & "$2", RegexOptions.IgnoreCase)
        End If
        If addRS Then strBuilder &= ChrW(30)
        Return strBuilder
    End Function

    ''' <summary>
    ''' Applies the same replacement to any text, with no tag test and no terminator.
    ''' </summary>
    Public Function Disp2Marc(ByVal str As String) As String
        Dim strBuilder As String = str
        strBuilder = Regex.Replace(strBuilder, "(\" & BelsaVik.Library.LibConfig.SubfieldCode & ")([0-9a-z][^\" & BelsaVik.Library.LibConfig.SubfieldCode & "]+)", ChrW(31) & "$2", RegexOptions.IgnoreCase)
        Return strBuilder.ToString
    End Function

    ''' <summary>
    ''' Works like the tagged Disp2Marc, but the subfield code is passed in instead of read from
    ''' LibConfig.
    ''' </summary>
    Public Function Disp2MarcOffline(ByVal tag As String, ByVal str As String, ByVal subfieldcode As String, Optional addRS As Boolean = True) As String
        Dim strBuilder As String = str
        If tag > "009" Then
            strBuilder = Regex.Replace(strBuilder, "(\" & subfieldcode & ")([0-9a-z][^\" & subfieldcode & "]+)", ChrW(31) & "$2", RegexOptions.IgnoreCase)
        End If
        If addRS Then strBuilder &= ChrW(30)
        Return strBuilder
    End Function

    ''' <summary>
    ''' Builds a normalized comparison key (bibElement) from a dictionary that maps each tag to its
    ''' fields, written with 0x1F subfield delimiters. Each subfield is read by a lookbehind on 0x1F
    ''' plus the code and runs up to the next control character. Any exception is stored in errors,
    ''' and the partly filled element is still returned.
    ''' </summary>
    Public Function getElement(ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef errors As String) As bibElement
        errors = ""
        Dim bibele As New bibElement
        ' pattern1 strips punctuation, symbols and whitespace. pattern2 strips a leading lowercase
        ' English article and the whitespace after it. pattern3 strips the characters it lists.
        Dim pattern1 As String = "(?:[\p{P}\p{S}\s])"
        Dim pattern2 As String = "^(?:(?:a\s)|(?:an\s)|(?:the\s))"
        Dim pattern3 As String = "[่้๊๋์]"
        Try
            If marcDict.ContainsKey(BelsaVik.Library.LibConfig.LocalTagID) Then
                ' For a data field, the id is its subfield a with punctuation and spaces removed,
                ' so 0x1F 'ab12-34' gives 'b1234'. A control field is used whole.
                If BelsaVik.Library.LibConfig.LocalTagID > "009" Then
                    Dim index As String = marcDict(BelsaVik.Library.LibConfig.LocalTagID)(0)
                    index = Regex.Match(index, "(?<=\x1F[a])[^\p{C}]+").ToString
                    If index <> "" Then
                        index = Regex.Replace(index, pattern1, "")
                        bibele.BibID = index
                    End If
                Else
                    bibele.BibID = marcDict(BelsaVik.Library.LibConfig.LocalTagID)(0)
                End If
            End If

            ' ISBNs come only from fields with no subfield z. Subfield a is formatted, lowercased,
            ' stripped of punctuation and passed to convert10to13. A field that has a z adds
            ' nothing.
            bibele.Isbn = New List(Of String)
            If marcDict.ContainsKey("020") Then
                For Each rec As String In marcDict("020")
                    Dim isbn As String = Regex.Match(rec, "(?<=\x1F[z])[^\p{C}]+").ToString
                    If isbn = "" Then
                        isbn = Regex.Match(rec, "(?<=\x1F[a])[^\p{C}]+").ToString
                        If isbn <> "" Then
                            isbn = LibAnalyzer.isbn.formatISBN(isbn)
                            Dim isbn10 As String = Regex.Replace(isbn.ToLower, pattern1, "")
                            isbn = LibAnalyzer.isbn.convert10to13(isbn10)
                            bibele.Isbn.Add(isbn)
                        End If
                    End If
                Next
            End If

            ' ISSNs follow the same z rule but keep the formatISBN output, with no 13-digit
            ' conversion.
            bibele.Issn = New List(Of String)
            If marcDict.ContainsKey("022") Then
                For Each rec As String In marcDict("022")
                    Dim issn As String = Regex.Match(rec, "(?<=\x1F[z])[^\p{C}]+").ToString
                    If issn = "" Then
                        issn = Regex.Match(rec, "(?<=\x1F[a])[^\p{C}]+").ToString
                        If issn <> "" Then
                            issn = LibAnalyzer.isbn.formatISBN(issn)
                            bibele.Issn.Add(issn)
                        End If
                    End If
                Next
            End If

            ' The title key is 245 a plus 245 b. Each part is lowercased, stripped of the article
            ' and pattern3 characters, then stripped by pattern1, and a missing part becomes '-'.
            ' For example, a 'The Cat :' with no b becomes 'the cat :', then 'cat :', then 'cat',
            ' giving 'cat-'.
            If marcDict.ContainsKey("245") Then
                Dim title As String = marcDict("245")(0)
                title = Regex.Match(title, "(?<=\x1F[a])[^\p{C}]+").ToString
                title = If(title = "", "-", Regex.Replace(Regex.Replace(Regex.Replace(title.ToLower, pattern2, ""), pattern3, ""), pattern1, ""))
                Dim sti As String = marcDict("245")(0)
                sti = Regex.Match(sti, "(?<=\x1F[b])[^\p{C}]+").ToString
                sti = If(sti = "", "-", Regex.Replace(Regex.Replace(Regex.Replace(sti.ToLower, pattern2, ""), pattern3, ""), pattern1, ""))
                bibele.Title = title + sti
            End If

            ' The author key uses only the first of 100, 110, 111 and 130 that is present, and
            ' only the first field of that tag. Parts are lowercased and stripped without the
            ' article rule: 100 joins a and c, 110 joins a and b, and 111 joins a, n, d and c,
            ' with each missing part becoming '-'.
            If marcDict.ContainsKey("100") Then
                Dim author As String = marcDict("100")(0)
                author = Regex.Match(author, "(?<=\x1F[a])[^\p{C}]+").ToString
                author = If(author = "", "-", Regex.Replace(Regex.Replace(author.ToLower, pattern3, ""), pattern1, ""))
                Dim title As String = marcDict("100")(0)
                title = Regex.Match(title, "(?<=\x1F[c])[^\p{C}]+").ToString
                title = If(title = "", "-", Regex.Replace(Regex.Replace(title.ToLower, pattern3, ""), pattern1, ""))
                bibele.Author = author + title
            ElseIf marcDict.ContainsKey("110") Then
                Dim author As String = marcDict("110")(0)
                author = Regex.Match(author, "(?<=\x1F[a])[^\p{C}]+").ToString
                author = If(author = "", "-", Regex.Replace(Regex.Replace(author.ToLower, pattern3, ""), pattern1, ""))
                Dim title As String = marcDict("110")(0)
                title = Regex.Match(title, "(?<=\x1F[b])[^\p{C}]+").ToString
                title = If(title = "", "-", Regex.Replace(Regex.Replace(title.ToLower, pattern3, ""), pattern1, ""))
                bibele.Author = author + title
            ElseIf marcDict.ContainsKey("111") Then
                Dim author As String = marcDict("111")(0)
                author = Regex.Match(author, "(?<=\x1F[a])[^\p{C}]+").ToString
                author = If(author = "", "-", Regex.Replace(Regex.Replace(author.ToLower, pattern3, ""), pattern1, ""))
                Dim title As String = marcDict("111")(0)
                title = Regex.Match(title, "(?<=\x1F[n])[^\p{C}]+").ToString
                title = If(title = "", "-", Regex.Replace(Regex.Replace(title.ToLower, pattern3, ""), pattern1, ""))
                Dim sp As String = marcDict("111")(0)
                sp = Regex.Match(sp, "(?<=\x1F[d])[^\p{C}]+").ToString
                sp = If(sp = "", "-", Regex.Replace(Regex.Replace(sp.ToLower, pattern3, ""), pattern1, ""))
                Dim name As String = marcDict("111")(0)
                name = Regex.Match(name, "(?<=\x1F[c])[^\p{C}]+").ToString
                name = If(name = "", "-", Regex.Replace(Regex.Replace(name.ToLower, pattern3, ""), pattern1, ""))
                bibele.Author = author + title + sp + name
            ElseIf marcDict.ContainsKey("130") Then
                ' For 130, a missing subfield a gives an empty author rather than '-'.
                Dim author As String = marcDict("130")(0)
                author = Regex.Match(author, "(?<=\x1F[a])[^\p{C}]+").ToString
                author = Regex.Replace(Regex.Replace(author.ToLower, pattern3, ""), pattern1, "")
                bibele.Author = author
            End If

            ' Every 250 a is kept, stripped by all three patterns but not lowercased, so a leading
            ' 'the ' is removed while 'The ' stays.
            bibele.Edition = New List(Of String)
            If marcDict.ContainsKey("250") Then
                For Each rec As String In marcDict("250")
                    Dim edition As String = Regex.Match(rec, "(?<=\x1F[a])[^\p{C}]+").ToString
                    If edition <> "" Then
                        edition = Regex.Replace(Regex.Replace(Regex.Replace(edition, pattern2, ""), pattern3, ""), pattern1, "")
                        bibele.Edition.Add(edition)
                    End If
                Next
            End If

            ' From each 260 c, keeps the first four-digit run, or else three digits plus one
            ' optional character. For example, 'c1999.' gives '1999' and '198-?' gives '198-'. A c
            ' with no digits adds an empty string.
            bibele.Publication = New List(Of String)
            If marcDict.ContainsKey("260") Then
                For Each rec As String In marcDict("260")
                    Dim publication As String = Regex.Match(rec, "(?<=\x1F[c])[^\p{C}]+").ToString
                    If publication <> "" Then
                        publication = Regex.Match(publication, "(?:\d{4})|(?:\d{3}.?)").ToString
                        bibele.Publication.Add(publication)
                    End If
                Next
            End If
        Catch ex As Exception
            errors = ex.Message
        End Try
        Return bibele
    End Function


    ''' <summary>
    ''' Takes the leader from the data cell of the first row whose tag cell is not numeric, or falls
    ''' back to 40 spaces, then builds the record with the leader overload.
    ''' </summary>
    Public Function worksheet2Marc(ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        Dim firstrow As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) Not IsNumeric(r.Cells(coltag.Name).Value))
        If firstrow Is Nothing Then
            Return worksheet2Marc(New String(" "c, 40), dgv, coltag, colind1, colind2, coldata, colauth)
        Else
            Return worksheet2Marc(CStr(firstrow.Cells(coldata.Name).Value), dgv, coltag, colind1, colind2, coldata, colauth)
        End If
    End Function

    ''' <summary>
    ''' Serializes the grid into one MARC record: the leader, a 12-character directory entry per
    ''' field, the directory terminator, the field data, and 0x1D. Offsets and lengths count UTF-8
    ''' bytes, so multi-byte text is measured in bytes, not characters.
    ''' </summary>
    Public Function worksheet2Marc(ByVal leader As String, ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        Dim tag As String = ""
        Dim ind1 As String = ""
        Dim ind2 As String = ""
        Dim value As String = ""
        Dim bodyBuilder As New Text.StringBuilder
        Dim directoryBuilder As New Text.StringBuilder
        Dim dirBuilder0 As New Text.StringBuilder
        Dim oldLength As Integer = 0

        ' Commits any cell still being edited so its value is included.
        dgv.EndEdit()
        ' Each row yields at most one field, in grid order, and the directory follows that same
        ' order.
        For Each row As DataGridViewRow In dgv.Rows
            ' A row is skipped when its tag is not three characters, its data is empty, or its
            ' data is only a subfield code plus at most one character (such as '$a'), which
            ' Disp2Marc would leave unconverted.
            If (CStr(row.Cells(coltag.Name).Value).Length <> 3 OrElse CStr(row.Cells(coldata.Name).Value).Length = 0) OrElse (CStr(row.Cells(coldata.Name).Value).StartsWith(BelsaVik.Library.LibConfig.SubfieldCode) AndAlso CStr(row.Cells(coldata.Name).Value).Length < 3) Then Continue For
            ' Non-numeric tags, such as the leader row, never become fields.
            If Not IsNumeric(row.Cells(coltag.Name).Value) Then Continue For
            ' An exception in one row is swallowed, and the loop goes on to the next row.
            Try
                tag = CStr(row.Cells(coltag.Name).Value)

                Select Case tag
                    ' By string range, '001' to '009' are control fields with no indicators or
                    ' subfields; for 008, '#' placeholders become spaces.
                    Case "001" To "009"
                        value = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        If tag = "008" Then value = value.Replace("#", " ")
                        bodyBuilder.Append(value)
                        bodyBuilder.Append(ChrW(30))
                        ' This is the byte length of the body after the field. Its difference from
                        ' oldLength is the field length including the terminator, and oldLength is
                        ' the field's start. For example, with the body at 100 bytes, a 245 field
                        ' of 29 bytes plus 0x1E gives the entry '245003000100'.
                        Dim newLength As Integer = System.Text.Encoding.UTF8.GetBytes(bodyBuilder.ToString()).Length
                        dirBuilder0.Append(tag & Format(newLength - oldLength, "0000") & Format(oldLength, "00000"))
                        oldLength = newLength
                    Case Else
                        ' Each indicator is the first character of its cell, padded to a space
                        ' when the cell is empty, with '#' meaning blank.
                        ind1 = Mid(CStr(row.Cells(colind1.Name).Value) & " ", 1, 1).Replace("#", " ")
                        ind2 = Mid(CStr(row.Cells(colind2.Name).Value) & " ", 1, 1).Replace("#", " ")
                        value = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        ' A non-blank authority cell is appended as an extra subfield '_'.
                        If colauth IsNot Nothing AndAlso CStr(row.Cells(colauth.Name).Value).Trim <> "" Then
                            value &= ChrW(31) & "_" & CStr(row.Cells(colauth.Name).Value).Trim
                        End If
                        bodyBuilder.Append(ind1)
                        bodyBuilder.Append(ind2)
                        bodyBuilder.Append(value)
                        bodyBuilder.Append(ChrW(30))
                        Dim newLength As Integer = System.Text.Encoding.UTF8.GetBytes(bodyBuilder.ToString()).Length
                        dirBuilder0.Append(tag & Format(newLength - oldLength, "0000") & Format(oldLength, "00000"))
                        oldLength = newLength
                End Select
            Catch ex1 As Exception
            End Try
        Next

        ' This is the directory terminator. Directory entries are ASCII, so the character count
        ' equals the byte count.
        dirBuilder0.Append(ChrW(30))
        ' The base address is the 24 leader bytes plus the directory, and the record length adds
        ' the body and the final 0x1D. For example, two fields give a 25-character directory and
        ' base address 49; with 60 body bytes the length is 110.
        Dim baseAddress As Integer = 24 + dirBuilder0.Length
        Dim tRecordLength As Integer = baseAddress + oldLength + 1

        leader = leader.Replace("#", " ")
        ' Leader positions 0-4 and 12-16 are overwritten with the record length and base address,
        ' while positions 5-11 and everything from 17 on are kept. The leader therefore needs at
        ' least 17 characters.
        leader = Format(tRecordLength, "00000") & leader.Substring(5, 7) & Format(baseAddress, "00000") & leader.Substring(17)
        directoryBuilder.Append(leader)
        directoryBuilder.Append(dirBuilder0.ToString())
        directoryBuilder.Append(bodyBuilder.ToString())
        directoryBuilder.Append(ChrW(29))
        Return directoryBuilder.ToString
    End Function

    ''' <summary>
    ''' Rounds to the nearest multiple of 0.75, applying Math.Round's banker's rounding to the
    ''' quotient. For example, 2.0 gives 2.25, 1.125 gives 1.5 (quotient 1.5 rounds to 2), and 0.375
    ''' gives 0 (quotient 0.5 rounds to 0).
    ''' </summary>
    Public Function GetActualPoints(ByVal points As Single) As Single
        Return CSng(Math.Round(points / 0.75) * 0.75)
    End Function

    ''' <summary>
    ''' Rounds to the nearest whole number with banker's rounding, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Public Function GetPresentPoints(ByVal points As Single) As Single
        Return CSng(Math.Round(points))
    End Function

    ''' <summary>
    ''' Returns False with a warning that names label when the field is required and its trimmed
    ''' text is empty. A field that is not required always passes.
    ''' </summary>
    Public Function requireValue(ByVal [require] As Boolean, ByVal label As String, ByVal ctrl As Control) As Boolean
        If [require] AndAlso ctrl.Text.Trim = "" Then
            MessageBox.Show("โปรดกรอก """ & label & """", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds a stored record as one MARC string, in the same layout and byte counting as
    ''' worksheet2Marc, reading the leader row and the field rows in one query. It returns an empty
    ''' string when the query comes back empty and GetError reports a problem.
    ''' </summary>
    Public Function getMarcRecord(ByVal bibid As String, Optional ByVal withAuth As Boolean = False) As String
        Dim dbg As New BelsaVik.Database.DbExecute

        strSQL = "select tagid, indicator1, indicator2, subfield, authlink from ("
        strSQL &= "select 'Leader' tagid, '' indicator1, '' indicator2, to_clob(leader) subfield, '' authlink, 0 linenumber from lib_bibleader where bibid=:lbibid "
        strSQL &= "union all "
        strSQL &= "select tagid, indicator1, indicator2, subfield, authlink, linenumber from lib_bibdirdf where bibid=:tbibid "
        strSQL &= ") order by decode(tagid, 'Leader', '000', tagid), linenumber"
        Dim result As DataTable = dbg.GetRows(strSQL, New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":lbibid", bibid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":tbibid", bibid, OracleDbType.Varchar2, 100)
        })
        If result Is Nothing OrElse result.Rows.Count = 0 Then
            Dim errDb As String = dbg.GetError
            If errDb <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", 0, 0, 8, "1") & vbCrLf & errDb, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return ""
            End If
        End If

        Dim marcBuilder As New System.Text.StringBuilder
        Dim bodyBuilder As New System.Text.StringBuilder
        Dim dirBuilder0 As New System.Text.StringBuilder
        Dim oldLength As Integer
        Dim newLength As Integer
        ' This blank leader is used when the record has no leader row.
        Dim leader As String = New String(" "c, 24)
        For Each dr As System.Data.DataRow In result.Rows
            ' Empty stored fields produce no directory entry and no body bytes.
            If dr("subfield").ToString.Length = 0 Then Continue For
            ' The leader row only replaces the leader string and adds nothing to the directory.
            If dr("tagid").ToString = "Leader" Then
                leader = dr("subfield").ToString
            ElseIf Not IsNumeric(dr("tagid")) Then
                Continue For
            Else
                Dim tag As String = ""
                Dim value As String = ""
                Try
                    tag = dr("tagid").ToString
                    Select Case tag
                        Case "001" To "009"
                            ' A field stored with its terminator (the merge, the offline import) gets one, as any other.
                            value = Disp2Marc(tag, dr("subfield").ToString.Replace(ChrW(30), ""), False)
                            If tag = "008" Then value = value.Replace("#", " ")
                            bodyBuilder.Append(value)
                            bodyBuilder.Append(ChrW(30))
                            newLength = System.Text.Encoding.UTF8.GetBytes(bodyBuilder.ToString()).Length
                            dirBuilder0.Append(tag & Format(newLength - oldLength, "0000") & Format(oldLength, "00000"))
                            oldLength = newLength
                        Case Else
                            value = Disp2Marc(tag, dr("subfield").ToString.Replace(ChrW(30), ""), False)
                            ' With withAuth set, a stored authority link is appended as subfield 0
                            ' of the field.
                            If withAuth AndAlso dr("authlink").ToString.Trim.Length > 0 Then value &= ChrW(31) & "0" & dr("authlink").ToString.Trim
                            ' Indicators are taken as stored, with '#' mapped to a space.
                            bodyBuilder.Append(dr("indicator1").ToString.Replace("#", " "))
                            bodyBuilder.Append(dr("indicator2").ToString.Replace("#", " "))
                            bodyBuilder.Append(value)
                            bodyBuilder.Append(ChrW(30))
                            newLength = System.Text.Encoding.UTF8.GetBytes(bodyBuilder.ToString()).Length
                            dirBuilder0.Append(tag & Format(newLength - oldLength, "0000") & Format(oldLength, "00000"))
                            oldLength = newLength
                    End Select
                Catch ex1 As Exception
                End Try
            End If
        Next

        dirBuilder0.Append(ChrW(30))
        Dim baseAddress As Integer = 24 + dirBuilder0.Length
        ' newLength holds the body byte count after the last field, or 0 when no field was added.
        Dim tRecordLength As Integer = baseAddress + newLength + 1

        leader = leader.Replace("#", " ")
        leader = Format(tRecordLength, "00000") & leader.Substring(5, 7) & Format(baseAddress, "00000") & leader.Substring(17)
        marcBuilder.Append(leader)
        marcBuilder.Append(dirBuilder0.ToString())
        marcBuilder.Append(bodyBuilder.ToString())
        marcBuilder.Append(ChrW(29))

        Return marcBuilder.ToString
    End Function

    ''' <summary>
    ''' Rounds up toward positive infinity, so 2.1 gives 3 and -2.1 gives -2; CInt throws when the
    ''' result is outside the Integer range.
    ''' </summary>
    Function ToInteger(ByVal value As Single) As Integer
        Return CInt(Math.Ceiling(value))
    End Function

    Function ToInteger(ByVal value As Double) As Integer
        Return CInt(Math.Ceiling(value))
    End Function

    ''' <summary>
    ''' Pushes one bib to up to three indexes and collects one message for each that reports
    ''' failure; the returned BooleanArgs is True only when that list is empty. Index 1 is always
    ''' updated, index 2 only when UseSolr is set, and index 3 only when Z3950Status is set.
    ''' </summary>
    Public Function UpdateIndex(ByVal bibid As String) As BooleanArgs
        Dim messages As New List(Of String)

        Dim isServiceIndexApp As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexApp")
        ' Each index is updated either in process through its Service class or, when its service
        ' flag is set, through a SOAP client at the URL taken from parameters.
        If Not isServiceIndexApp Then
            Dim service As New BelsaVik.IndexApp.Service
            If Not service.SpecificUpdate(bibid) Then
                messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 1 ได้")
            End If
        Else
            Dim indexAppURL As String = BelsaVik.Parameters.getParam("ServiceIndexAppUrl")
            Dim endPoint As New System.ServiceModel.EndpointAddress(indexAppURL)
            ' A plain request to the URL is made first and its response closed. If the endpoint
            ' cannot be reached, GetResponse throws and the exception leaves UpdateIndex without
            ' adding a message.
            Dim webRequest As Net.WebRequest = Net.WebRequest.Create(endPoint.ToString)
            Dim webResponse As Net.WebResponse = webRequest.GetResponse()
            webResponse.Close()
            webRequest = Nothing
            'Create binding and give endPoint and binding to the WCF client class. The client is ready to run.
            Dim indexAppBinding As New System.ServiceModel.BasicHttpBinding
            ' An https URL gets transport security on the binding; any other scheme gets none.
            If endPoint.Uri.Scheme.ToLower = "https" Then
                indexAppBinding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
            Else
                indexAppBinding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None
            End If
            Dim indexAppSrv As New IndexApp.ServiceSoapClient(indexAppBinding, endPoint)
            If Not indexAppSrv.SpecificUpdate(bibid) Then
                messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 1 ได้")
            End If
        End If

        Dim useSolr As Boolean = BelsaVik.Parameters.getParamBool("UseSolr")
        If useSolr Then
            Dim isServiceIndexSolr As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexSolr")
            If Not isServiceIndexSolr Then
                Dim service As New BelsaVik.IndexSolr.Service
                If Not service.SpecificUpdate(bibid) Then
                    messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 2 ได้")
                End If
            Else
                Dim indexSolrURL As String = BelsaVik.Parameters.getParam("ServiceIndexSolrUrl")
                Dim endPoint As New System.ServiceModel.EndpointAddress(indexSolrURL)
                Dim webRequest As Net.WebRequest = Net.WebRequest.Create(endPoint.ToString)
                Dim webResponse As Net.WebResponse = webRequest.GetResponse()
                webResponse.Close()
                webRequest = Nothing
                'Create binding and give endPoint and binding to the WCF client class. 
                Dim indexSolrBinding As New System.ServiceModel.BasicHttpBinding
                If endPoint.Uri.Scheme.ToLower = "https" Then
                    indexSolrBinding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
                Else
                    indexSolrBinding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None
                End If
                Dim indexSolrSrv As New IndexSolr.ServiceSoapClient(indexSolrBinding, endPoint)
                If Not indexSolrSrv.SpecificUpdate(bibid) Then
                    messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 2 ได้")
                End If
            End If
        End If

        ' The third index follows the same two routes as the first, gated by Z3950Status.
        Dim isZ3950 As Boolean = BelsaVik.Parameters.getParamBool("Z3950Status")
        If isZ3950 Then
            Dim isServiceIndexZ39 As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexZ39")
            If Not isServiceIndexZ39 Then
                Dim service As New BelsaVik.IndexZ39.Service
                If Not service.SpecificUpdate(bibid) Then
                    messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 3 ได้")
                End If
            Else
                Dim indexZ39URL As String = BelsaVik.Parameters.getParam("ServiceIndexZ39Url")
                Dim endPoint As New System.ServiceModel.EndpointAddress(indexZ39URL)
                Dim webRequest As Net.WebRequest = Net.WebRequest.Create(endPoint.ToString)
                Dim webResponse As Net.WebResponse = webRequest.GetResponse()
                webResponse.Close()
                webRequest = Nothing
                'Create binding and give endPoint and binding to the WCF client class. 
                Dim indexZ39Binding As New System.ServiceModel.BasicHttpBinding
                If endPoint.Uri.Scheme.ToLower = "https" Then
                    indexZ39Binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
                Else
                    indexZ39Binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None
                End If
                Dim indexZ39Srv As New IndexZ39.ServiceSoapClient(indexZ39Binding, endPoint)
                If Not indexZ39Srv.SpecificUpdate(bibid) Then
                    messages.Add("ไม่สามารถปรับปรุงดัชนีสืบค้น 3 ได้")
                End If
            End If
        End If

        Return New BooleanArgs(messages.Count = 0, messages)
    End Function

    ''' <summary>
    ''' Rejoins wrapped lines of pasted record text so that each list entry holds one field. The
    ''' text is split on LF only; for a pattern other than the two handled here, the split lines are
    ''' returned unchanged, with any CR characters kept.
    ''' </summary>
    Public Function resolveNewLine(pattern As String, data As String) As List(Of String)
        Dim ls_replace As New List(Of String)
        Dim lstmarc As New List(Of String)
        Dim rgx As Text.RegularExpressions.Regex
        ls_replace.AddRange(System.Text.RegularExpressions.Regex.Split(data, "\n"))
        Select Case pattern
            Case "INNOPAC UnNormalform"
                For ls_num As Integer = 0 To ls_replace.Count - 1
                    Try
                        If Trim(ls_replace(ls_num)) <> "" Then
                            ' In INNOPAC form, a line whose first three characters are digits
                            ' starts a new field. Any other non-blank line is trimmed, stripped of
                            ' CR and LF, and appended to the last field with no space. For
                            ' example, '245 10 |aA long' followed by '  title' gives '245 10 |aA
                            ' longtitle'. Lines before the first tag line are dropped.
                            rgx = New Text.RegularExpressions.Regex("^[0-9]{3}", System.Text.RegularExpressions.RegexOptions.None)
                            If rgx.IsMatch(Mid(ls_replace(ls_num), 1, 3)) Then
                                lstmarc.Add(ls_replace(ls_num))
                            Else
                                If ls_num > 0 AndAlso lstmarc.Count > 0 Then
                                    If Trim(ls_replace(ls_num)) <> "" Then
                                        lstmarc(lstmarc.Count - 1) &= Trim(Replace(Replace(ls_replace(ls_num), ChrW(10), ""), ChrW(13), ""))
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", 7, 14, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Next
                ls_replace = lstmarc
            Case "Horizon"
                For ls_num As Integer = 0 To ls_replace.Count - 1
                    Try
                        If Trim(ls_replace(ls_num)) <> "" Then
                            ' In Horizon form, a new field starts only when a line begins with
                            ' three digits, a colon, a space, a tab and then a CR. Continuation
                            ' lines are appended as in the INNOPAC case, and the joined entry is
                            ' trimmed and stripped of CR and LF again.
                            rgx = New Text.RegularExpressions.Regex("^\d{3}[:][ ][\t][\n\r]", System.Text.RegularExpressions.RegexOptions.None)
                            If rgx.IsMatch(ls_replace(ls_num)) Then
                                lstmarc.Add(ls_replace(ls_num))
                            Else
                                If ls_num > 0 AndAlso lstmarc.Count > 0 Then
                                    If Trim(ls_replace(ls_num)) <> "" Then
                                        lstmarc(lstmarc.Count - 1) &= Trim(Replace(Replace(ls_replace(ls_num), ChrW(10), ""), ChrW(13), ""))
                                        lstmarc(lstmarc.Count - 1) = Trim(Replace(Replace(lstmarc(lstmarc.Count - 1), ChrW(10), ""), ChrW(13), ""))
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", 7, 14, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Next
                ls_replace = lstmarc
        End Select
        Return ls_replace
    End Function

    ''' <summary>
    ''' Whether the barcodes listed under a search can be adjusted: only when the search is limited
    ''' to the officer's own location.
    ''' </summary>
    Public Function CheckBarcodeEditable(ByVal locationid As String) As Boolean
        ' Compares with the configured LocationID, the same value the history methods record as
        ' the officer's location.
        Return locationid = BelsaVik.Library.LibConfig.LocationID
    End Function
End Module
