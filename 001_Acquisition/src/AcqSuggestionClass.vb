' Checks whether a proposed library acquisition duplicates an existing purchase suggestion, an
' acquisition order record or a catalogued bibliographic record, and builds a Thai-language report
' of what it found. CheckRepeat (books) and CheckRepeatSerial (serials) normalise their inputs
' into shared fields, query the suggestion and order tables, and call SearchStatusCopy to load
' progress and copy counts into repeatDT. They then call SearchFromBIB or SearchFromBIBSerial,
' which read those same shared fields to search the catalogue. Results stay in instance fields
' (two repeat flags, the notes, the message, BIBID and ACQBIBID) and are read back through
' read-only properties, so those properties only mean something after a check has run on the same
' instance.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class AcqSuggestionClass

    Dim formId As Integer = 0
    ''' <summary>
    ''' Holds the most recently built query; every search method overwrites it, so it only reflects
    ''' the last statement run.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim RepeatMessage As String = ""
    ''' <summary>
    ''' The order-side check sets isRepeatSG, and it is true when either the suggestion query or the
    ''' acquisition-order query matched; the catalogue search sets isRepeatBIB. Both persist on the
    ''' instance between calls, so a later check only replaces what its own path assigns.
    ''' </summary>
    Dim isRepeatSG As Boolean = False
    Dim isRepeatBIB As Boolean = False
    Dim isRepeat As Boolean = False
    Dim RepeatNote As String = ""
    Dim RepeatNoteBib As String = ""
    ''' <summary>
    ''' Normalised search values written by the Check methods and read later by SearchFromBIB and
    ''' SearchFromBIBSerial; a catalogue search run before any check sees empty strings. For
    ''' serials, _ISBN holds the ISSN.
    ''' </summary>
    Dim _ISBN As String = ""
    Dim _TITLE As String = ""
    Dim _AUTHOR As String = ""
    Dim _YEAR As String = ""
    Dim _EDITION As String = ""
    Dim _SGID As Integer
    Dim ComfirmFlag As Boolean = False
    Dim ACQTYPEDETAIL As String = ""
    Dim PCSDETAILTHAI As String = ""
    Dim Copy As String = ""
    Dim BIBID As String = ""
    Dim ACQBIBID As String = ""
    ''' <summary>
    ''' Progress rows loaded by SearchStatusCopy, each with qty, pcsdetailthai and acqtypedesc
    ''' columns; the Check methods list them in the duplicate report.
    ''' </summary>
    Dim repeatDT As New DataTable


    ''' <summary>
    ''' Read-only result: the setter discards its value. Returns True when either flag is set, e.g.
    ''' isRepeatSG False and isRepeatBIB True gives True; only both False gives False. The getter
    ''' also writes that result back into isRepeat.
    ''' </summary>
    Property _isRepeat As Boolean
        Set(value As Boolean)
        End Set
        Get
            If isRepeatSG = True And isRepeatBIB = True Then
                isRepeat = True
            End If
            If isRepeatSG = True And isRepeatBIB = False Then
                isRepeat = True
            End If
            If isRepeatSG = False And isRepeatBIB = True Then
                isRepeat = True
            End If
            If isRepeatSG = False And isRepeatBIB = False Then
                isRepeat = False
            End If
            Return isRepeat
        End Get
    End Property


    ''' <summary>
    ''' Like the properties below, the setter ignores assignments; the getter returns what the last
    ''' CheckRepeat or CheckRepeatSerial left in the field.
    ''' </summary>
    Property _RepeatNote As String
        Set(value As String)
        End Set
        Get
            Return RepeatNote
        End Get
    End Property
    Property _RepeatMessage As String
        Set(value As String)
        End Set
        Get
            Return RepeatMessage
        End Get
    End Property
    Property _Confirm As Boolean
        Set(value As Boolean)
        End Set
        Get
            Return ComfirmFlag
        End Get
    End Property
    ''' <summary>
    ''' BIBID is the GetResult of the last catalogue query run by SearchFromBIB or
    ''' SearchFromBIBSerial.
    ''' </summary>
    Property _BIBID As String
        Set(value As String)
        End Set
        Get
            Return BIBID
        End Get
    End Property
    ''' <summary>
    ''' ACQBIBID is the GetResult of the acquisition-order query in the last check.
    ''' </summary>
    Property _ACQBIBID As String
        Set(value As String)
        End Set
        Get
            Return ACQBIBID
        End Get
    End Property

    ''' <summary>
    ''' Builds the suggestion-table duplicate query for a Book object, stores the normalised values
    ''' in the shared fields and runs the query into a local table.
    ''' </summary>
    Public Function CheckRepeatBook(_book As AcqResourceType.Book) As String
        ' Dots are stripped, single quotes doubled and each comma turned into the three characters
        ' ',' before the values go into the SQL text.
        _TITLE = Replace(Replace(Replace(_book.TITLE, ".", ""), "'", "''"), ",", "','")
        _AUTHOR = Replace(Replace(Replace(_book.AUTHOR, ".", ""), "'", "''"), ",", "','")
        _ISBN = _book.ISBN.Replace("'", "''")
        _YEAR = _book.YEAR.Replace("'", "''")
        _EDITION = _book.EDITION.Replace("'", "''")
        _SGID = _book.SGID
        Dim repeatResult As String
        Dim dt As New DataTable
        Dim dtBib As New DataTable
        Dim db As New DbExecute
        Dim DV As String = _TITLE & " / " & _AUTHOR
        DV = DV & vbCrLf & "-------------------------------------------------------"
        strSQL = "select sgid from lib_acqsuggestion where nvl(sgtitle, ' ')=nvl('" & _TITLE.Replace("'", "''") & "', ' ') "
        If _AUTHOR.Length <> 0 Then
            strSQL &= " and nvl(sgauthor, ' ')=nvl('" & _AUTHOR.Replace("'", "''") & "', ' ') "
        End If
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(sgisbn, ' ')=nvl('" & _ISBN & "', ' ') "
        End If
        If _YEAR.Length <> 0 Then
            strSQL &= " and nvl(sgyear, ' ')=nvl('" & _YEAR & "', ' ') "
        End If
        If _EDITION.Length <> 0 Then
            strSQL &= " and nvl(sgedition, ' ')=nvl('" & _EDITION & "', ' ') "
        End If
        ' A non-zero SGID excludes the book's own suggestion from the match.
        If _SGID <> 0 Then
            strSQL &= " and sgid not in (" & _SGID & ")"
        End If
        dt = db.GetRows(strSQL)
        Return repeatResult

    End Function

    ''' <summary>
    ''' Returns the full report text and sets the shared result fields. sgid may be a
    ''' comma-separated list of suggestion ids to exclude, so a suggestion being edited does not
    ''' match itself.
    ''' </summary>
    Public Function CheckRepeat(title As String, author As String, isbn As String, year As String, edition As String, Optional sgid As String = "") As String
        ' Example: the title "O''Brien's Guide." becomes "O''Brien''s Guide": the dot is dropped,
        ' the caller's doubled quote is collapsed, then every quote is doubled exactly once.
        _TITLE = Replace(title, ".", "")
        ' Quotes a caller already doubled (ReTextToInsert) are undone first, so each is doubled once.
        _TITLE = _TITLE.Replace("''", "'").Replace("'", "''")
        _AUTHOR = author.Replace("'", "''")
        _AUTHOR = _AUTHOR.Replace(",", "','")
        ' This If sets the _AUTHOR value that is kept. An empty input gives an empty string, which
        ' drops the author condition; otherwise dots are removed and doubled quotes collapsed, and
        ' the quotes are doubled again when the value is placed in SQL.
        If author = "" Then
            _AUTHOR = ""
        Else
            _AUTHOR = Replace(author, ".", "").Replace("''", "'")
        End If
        ' Hyphens are removed, so "978-0-13-110362-7" is matched as "9780131103627".
        _ISBN = isbn.Replace("-", "").Replace("'", "''")
        _YEAR = year.Replace("'", "''")
        _EDITION = edition.Replace("''", "'").Replace("'", "''")
        Dim dt As New DataTable
        Dim dtBib As New DataTable
        Dim db As New DbExecute
        Dim DV As String = title & " / " & author
        DV = DV & vbCrLf & "-------------------------------------------------------"
        ' Each condition compares nvl(column, ' ') with nvl(value, ' '). Oracle treats an empty
        ' string literal as NULL, so a NULL column matches an empty value. Title is always
        ' compared; author, ISBN, year and edition only when non-empty.
        strSQL = "select sgid from lib_acqsuggestion where nvl(sgtitle, ' ')=nvl('" & _TITLE & "', ' ') "
        If _AUTHOR.Length <> 0 Then
            strSQL &= " and nvl(sgauthor, ' ')=nvl('" & _AUTHOR.Replace("'", "''") & "', ' ') "
        End If
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(sgisbn, ' ')=nvl('" & _ISBN & "', ' ') "
        End If
        If _YEAR.Length <> 0 Then
            strSQL &= " and nvl(sgyear, ' ')=nvl('" & _YEAR & "', ' ') "
        End If
        If _EDITION.Length <> 0 Then
            strSQL &= " and nvl(sgedition, ' ')=nvl('" & _EDITION & "', ' ') "
        End If
        Dim sgidParams() As SQLParam = Nothing
        If sgid <> "" Then
            Dim inList As String = ""
            ' Example: sgid "12, 15" yields the clause "not in (:sgid0,:sgid1)" with bound values
            ' "12" and "15".
            sgidParams = IdListParams(sgid, ":sgid", inList)
            strSQL &= " and sgid not in (" & inList & ")"
        End If
        If sgidParams Is Nothing Then
            dt = db.GetRows(strSQL)
        Else
            dt = db.GetRows(strSQL, sgidParams)
        End If
        ' ------------- สำหรับ ข้อมูลในระเบียบรรณานุกรม -----------
        strSQL = "select acqbibid from lib_acqbib a, lib_bibinfo b where nvl(a.title, ' ')=nvl('" & _TITLE & "', ' ') "
        If _AUTHOR.Length <> 0 Then
            strSQL &= " and nvl(a.author, ' ')=nvl('" & _AUTHOR.Replace("'", "''") & "', ' ') "
        End If
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(a.isbn, ' ')=nvl('" & _ISBN & "', ' ') "
        End If
        If _YEAR.Length <> 0 Then
            strSQL &= " and nvl(a.year, ' ')=nvl('" & _YEAR & "', ' ')"
        End If
        If _EDITION.Length <> 0 Then
            strSQL &= " and nvl(a.edition, ' ')=nvl('" & _EDITION & "', ' ') "
        End If
        ' Only acquisition-order records whose linked bibliographic record has a bibstatusid other
        ' than '0' count.
        strSQL &= " and a.bibid = b.bibid and b.bibstatusid <> '0'"
        dtBib = db.GetRows(strSQL)
        ACQBIBID = db.GetResult(strSQL)
        ' Neither the suggestion nor the order query matched, so only the catalogue search can
        ' mark a duplicate, and RepeatNote is replaced by the catalogue note.
        If (dt Is Nothing OrElse dt.Rows.Count = 0) AndAlso (dtBib Is Nothing OrElse dtBib.Rows.Count = 0) Then
            isRepeatSG = False
            RepeatNote = "ไม่ซ้ำ"
            DV = DV & vbCrLf & "ไม่ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
            DV = DV & SearchFromBIB()
            RepeatNote = RepeatNoteBib
        Else
            ' Only the first matching row of each query is examined. When both queries matched,
            ' SearchStatusCopy runs twice and the ORD call replaces repeatDT, so the report lists
            ' only the order's rows.
            If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 Then
                SearchStatusCopy(dt.Rows(0).Item("SGID").ToString, "SG")
            End If
            If dtBib IsNot Nothing AndAlso dtBib.Rows.Count <> 0 Then
                SearchStatusCopy(dtBib.Rows(0).Item("ACQBIBID").ToString, "ORD")
            End If
            ' Sums qty over the repeatDT rows, e.g. rows of 2 and 3 copies give 5 in RepeatNote.
            ' Suggestion rows carry an empty acqtypedesc, so the acquisition-method line is
            ' printed only for order rows.
            Dim RepeatCopy As Integer = 0
            DV = DV & vbCrLf & " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
            With repeatDT
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i).Item("ACQTYPEDESC").ToString <> "" Then
                        DV = DV & vbCrLf & "- กำลังดำเนินการจัดซื้อจัดหาด้วยวิธี " & .Rows(i).Item("ACQTYPEDESC").ToString
                    End If
                    DV = DV & vbCrLf & "  - ในขั้นตอน : " & .Rows(i).Item("PCSDETAILTHAI").ToString
                    DV = DV & vbCrLf & "  - จำนวน " & .Rows(i).Item("qty").ToString & " เล่ม(Copy)"
                    RepeatCopy = RepeatCopy + CInt(.Rows(i).Item("qty").ToString)
                Next
            End With
            ' isRepeatSG is set whether the match came from a suggestion or from an acquisition
            ' order.
            isRepeatSG = True
            DV = DV & SearchFromBIB()
            If isRepeatBIB = True Then
                RepeatNote = " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & RepeatCopy & " เล่ม(Copy) / " & RepeatNoteBib
            Else
                RepeatNote = " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & RepeatCopy & " เล่ม(Copy)"
            End If

        End If
        ' The four cases reduce to this: any flag set gives the duplicate header, and both clear
        ' gives the not-duplicate header; isRepeat is set to match.
        If isRepeatSG = True And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = True And isRepeatBIB = False Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = False And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = False And isRepeatBIB = False Then
            isRepeat = False
            RepeatMessage = "ผลการตรวจซ้ำ (ไม่ซ้ำ)" & vbCrLf & DV
        End If
        Return RepeatMessage
    End Function


    ''' <summary>
    ''' Serial variant: matches on title and, when given, the ISSN only. Its order-table query is
    ''' not joined to the catalogue, so bibliographic status is not checked there.
    ''' </summary>
    Public Function CheckRepeatSerial(title As String, issn As String, Optional sgid As String = "") As String
        _TITLE = Replace(title, ".", "")
        ' Quotes a caller already doubled (ReTextToInsert) are undone first, so each is doubled once.
        _TITLE = _TITLE.Replace("''", "'").Replace("'", "''")
        _ISBN = issn.Replace("'", "''")
        ' The ISSN is held in _ISBN with hyphens removed, so SearchFromBIBSerial can read it from
        ' the shared field.
        _ISBN = _ISBN.Replace("-", "")
        Dim dt As New DataTable
        Dim dtBib As New DataTable
        Dim db As New DbExecute
        Dim DV As String = title
        DV = DV & vbCrLf & "-------------------------------------------------------"
        strSQL = "select sgid from lib_acqsuggestion where nvl(sgtitle, ' ')=nvl('" & _TITLE & "', ' ') "
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(sgisbn, ' ')=nvl('" & _ISBN & "', ' ') "
        End If
        Dim sgidParams() As SQLParam = Nothing
        If sgid <> "" Then
            Dim inList As String = ""
            sgidParams = IdListParams(sgid, ":sgid", inList)
            strSQL &= " and sgid not in (" & inList & ")"
        End If
        If sgidParams Is Nothing Then
            dt = db.GetRows(strSQL)
        Else
            dt = db.GetRows(strSQL, sgidParams)
        End If

        ' ------------- สำหรับ ข้อมูลในระเบียบรรณานุกรม -----------
        strSQL = "select acqbibid from lib_acqbib where nvl(title, ' ')=nvl('" & _TITLE & "', ' ') "
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(isbn, ' ')=nvl('" & _ISBN & "', ' ') "
        End If
        dtBib = db.GetRows(strSQL)
        ACQBIBID = db.GetResult(strSQL)
        If (dt Is Nothing OrElse dt.Rows.Count = 0) AndAlso (dtBib Is Nothing OrElse dtBib.Rows.Count = 0) Then
            isRepeatSG = False
            RepeatNote = "ไม่ซ้ำ"
            DV = DV & vbCrLf & "ไม่ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
            ' When no ISSN was given, SearchFromBIBSerial leaves isRepeatBIB and RepeatNoteBib
            ' untouched, so values from a previous check on this instance are used here and in the
            ' result below.
            DV = DV & SearchFromBIBSerial()
            RepeatNote = RepeatNoteBib
        Else
            If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 Then
                SearchStatusCopy(dt.Rows(0).Item("SGID").ToString, "SG")
            End If
            If dtBib IsNot Nothing AndAlso dtBib.Rows.Count <> 0 Then
                SearchStatusCopy(dtBib.Rows(0).Item("ACQBIBID").ToString, "ORD")
            End If
            Dim RepeatCopy As Integer = 0
            DV = DV & vbCrLf & " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
            With repeatDT
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i).Item("ACQTYPEDESC").ToString <> "" Then
                        DV = DV & vbCrLf & "- กำลังดำเนินการจัดซื้อจัดหาด้วยวิธี " & .Rows(i).Item("ACQTYPEDESC").ToString
                    End If
                    DV = DV & vbCrLf & "  - ในขั้นตอน : " & .Rows(i).Item("PCSDETAILTHAI").ToString
                    DV = DV & vbCrLf & "  - จำนวน " & .Rows(i).Item("qty").ToString & " เล่ม(Copy)"
                    RepeatCopy = RepeatCopy + CInt(.Rows(i).Item("qty").ToString)
                Next
            End With
            isRepeatSG = True
            DV = DV & SearchFromBIBSerial()
            If isRepeatBIB = True Then
                RepeatNote = " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & RepeatCopy & " เล่ม(Copy) / " & RepeatNoteBib
            Else
                RepeatNote = " ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & RepeatCopy & " เล่ม(Copy)"
            End If

        End If

        If isRepeatSG = True And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = True And isRepeatBIB = False Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = False And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & DV
        End If
        If isRepeatSG = False And isRepeatBIB = False Then
            isRepeat = False
            RepeatMessage = "ผลการตรวจซ้ำ (ไม่ซ้ำ)" & vbCrLf & DV
        End If
        Return RepeatMessage
    End Function

    ''' <summary>
    ''' Searches catalogued records using the shared fields set by CheckRepeat. It sets isRepeatBIB,
    ''' RepeatNoteBib and BIBID and returns the lines to append to the report. Records with
    ''' bibstatusid '0' or '2' are excluded.
    ''' </summary>
    Public Function SearchFromBIB() As String
        Dim DV As String = ""
        Dim dtBib As DataTable
        Dim db As New DbExecute
        If _ISBN.Length <> 0 Then
            strSQL = "select b.bibid from lib_bibinfo b,lib_bibisbn i"
            Dim isbnParams() As SQLParam
            ' Binds the ISBN once and compares it with both the stored and the normalised ISBN
            ' columns, so a hyphen-free input can match either form.
            strSQL &= " where (nvl(i.isbnissn, ' ')=nvl(:isbn, ' ') or nvl(i.normalisbnissn, ' ')=nvl(:isbn, ' ')) "
            strSQL &= " and b.bibstatusid not in('0','2')"
            strSQL &= " and b.bibid=i.bibid"
            isbnParams = {New SQLParam(":isbn", _ISBN, OracleDbType.Varchar2, 100)}
            BIBID = db.GetResult(strSQL, isbnParams)
            dtBib = db.GetRows(strSQL, isbnParams)
            ' With no ISBN hit, the search falls back to descriptive fields, so a record
            ' catalogued without that ISBN can still be found.
            If dtBib Is Nothing OrElse dtBib.Rows.Count = 0 Then
                strSQL = "select b.bibid from lib_bibinfo b"
                ' Dots are stripped from the catalogue title as well, mirroring the dot removal on
                ' the input title. Year is compared with pubbeyear.
                strSQL &= " where replace(nvl(b.title, ' '),'.','') = nvl('" & _TITLE & "', ' ') "
                If _AUTHOR.Length <> 0 Then
                    strSQL &= " and nvl(b.author, ' ')=nvl('" & _AUTHOR.Replace("'", "''") & "', ' ') "
                End If
                If _YEAR.Length <> 0 Then
                    strSQL &= " and nvl(b.pubbeyear, ' ')=nvl('" & _YEAR & "', ' ') "
                End If
                If _EDITION.Length <> 0 Then
                    strSQL &= " and nvl(b.edition, ' ')=nvl('" & _EDITION & "', ' ') "
                End If
                strSQL &= " and  b.bibstatusid not in('0','2')"
                BIBID = db.GetResult(strSQL)
                dtBib = db.GetRows(strSQL)
                If dtBib Is Nothing OrElse dtBib.Rows.Count = 0 Then
                    DV = DV & vbCrLf & "ไม่ซ้ำ จากระเบียนบรรณานุกรม"
                    isRepeatBIB = False
                    RepeatNoteBib = "ไม่ซ้ำ"
                Else
                    isRepeatBIB = True
                    RepeatNoteBib = " ซ้ำ จากระเบียนบรรณานุกรม"
                    DV = DV & vbCrLf & " ซ้ำ จากระเบียนบรรณานุกรม"
                End If
            Else
                isRepeatBIB = True
                RepeatNoteBib = " ซ้ำ จากระเบียนบรรณานุกรม"
                DV = DV & vbCrLf & " ซ้ำ จากระเบียนบรรณานุกรม"
            End If
        Else
            ' Without an ISBN, only the descriptive search runs.
            strSQL = "select b.bibid from lib_bibinfo b"
            strSQL &= " where replace(nvl(b.title, ' '),'.','') = nvl('" & _TITLE & "', ' ') "
            If _AUTHOR.Length <> 0 Then
                strSQL &= " and nvl(b.author, ' ')=nvl('" & _AUTHOR.Replace("'", "''") & "', ' ') "
            End If
            If _YEAR.Length <> 0 Then
                strSQL &= " and nvl(b.pubbeyear, ' ')=nvl('" & _YEAR & "', ' ') "
            End If
            If _EDITION.Length <> 0 Then
                strSQL &= " and nvl(b.edition, ' ')=nvl('" & _EDITION & "', ' ') "
            End If
            strSQL &= " and  b.bibstatusid not in('0','2')"
            BIBID = db.GetResult(strSQL)
            dtBib = db.GetRows(strSQL)
            If dtBib Is Nothing OrElse dtBib.Rows.Count = 0 Then
                DV = DV & vbCrLf & "ไม่ซ้ำ จากระเบียนบรรณานุกรม"
                isRepeatBIB = False
                RepeatNoteBib = "ไม่ซ้ำ"
            Else
                isRepeatBIB = True
                RepeatNoteBib = " ซ้ำ จากระเบียนบรรณานุกรม"
                DV = DV & vbCrLf & " ซ้ำ จากระเบียนบรรณานุกรม"
            End If
        End If
        Return DV
    End Function

    ''' <summary>
    ''' Serial catalogue search: an ISSN match first, then a title-only match. With an empty ISSN
    ''' nothing runs and an empty string is returned.
    ''' </summary>
    Public Function SearchFromBIBSerial() As String
        Dim DV As String = ""
        Dim dtBib As DataTable
        Dim db As New DbExecute
        If _ISBN.Length <> 0 Then
            strSQL = "select b.bibid from lib_bibinfo b,lib_bibisbn i"
            Dim isbnParams() As SQLParam
            strSQL &= " where (nvl(i.isbnissn, ' ')=nvl(:isbn, ' ') or nvl(i.normalisbnissn, ' ')=nvl(:isbn, ' ')) "
            strSQL &= " and  b.bibstatusid not in('0','2')"
            strSQL &= " and b.bibid=i.bibid"
            isbnParams = {New SQLParam(":isbn", _ISBN, OracleDbType.Varchar2, 100)}
            BIBID = db.GetResult(strSQL, isbnParams)
            dtBib = db.GetRows(strSQL, isbnParams)
            If dtBib Is Nothing OrElse dtBib.Rows.Count = 0 Then
                strSQL = "select b.bibid from lib_bibinfo b"
                strSQL &= " where replace(nvl(b.title, ' '),'.','') = nvl('" & _TITLE & "', ' ') "
                strSQL &= " and  b.bibstatusid not in('0','2')"
                BIBID = db.GetResult(strSQL)
                dtBib = db.GetRows(strSQL)
                If dtBib Is Nothing OrElse dtBib.Rows.Count = 0 Then
                    DV = DV & vbCrLf & "ไม่ซ้ำ จากระเบียนบรรณานุกรม"
                    isRepeatBIB = False
                    RepeatNoteBib = "ไม่ซ้ำ"
                Else
                    isRepeatBIB = True
                    RepeatNoteBib = " ซ้ำ จากระเบียนบรรณานุกรม"
                    DV = DV & vbCrLf & " ซ้ำ จากระเบียนบรรณานุกรม"
                End If
            Else
                isRepeatBIB = True
                RepeatNoteBib = " ซ้ำ จากระเบียนบรรณานุกรม"
                DV = DV & vbCrLf & " ซ้ำ จากระเบียนบรรณานุกรม"
            End If
        End If
        Return DV
    End Function

    ''' <summary>
    ''' Turns a comma-separated id list into bind parameters named prefix plus index, trimming each
    ''' part, and returns the matching placeholder list through inList. An empty string still yields
    ''' one parameter with an empty value.
    ''' </summary>
    Private Function IdListParams(ids As String, prefix As String, ByRef inList As String) As SQLParam()
        Dim parts() As String = ids.Split(","c)
        Dim params(parts.Length - 1) As SQLParam
        Dim names(parts.Length - 1) As String
        For i As Integer = 0 To parts.Length - 1
            names(i) = prefix & i.ToString()
            params(i) = New SQLParam(names(i), parts(i).Trim(), OracleDbType.Varchar2, 100)
        Next
        inList = String.Join(",", names)
        Return params
    End Function

    ''' <summary>
    ''' Loads progress rows for one matched record into repeatDT. Origin "SG" reads the suggestion's
    ''' quantity and status, skipping sgstatus 1 and merged suggestions. Any other origin counts the
    ''' order's items per acquisition type and process step, skipping itemstatus 16. Both bind the
    ''' id as :sgid.
    ''' </summary>
    Public Sub SearchStatusCopy(sgid As String, origin As String)
        Dim db As New DbExecute
        Dim idParams() As SQLParam = {New SQLParam(":sgid", sgid, OracleDbType.Varchar2, 100)}
        ' Any exception is caught and ignored, so repeatDT keeps its previous rows and the caller
        ' carries on.
        Try
            If origin = "SG" Then
                strSQL = " select b.sgquantity as qty,b.sgid , c.pcsdetailthai,'' as acqtypedesc"
                strSQL &= " from lib_acqsuggestion b,lib_acqprocessstatus c"
                strSQL &= " where b.sgstatus=c.pcsid"
                strSQL &= " and b.sgstatus not in (1)"
                strSQL &= " and b.sgid=:sgid  and b.mergeid is null"
                repeatDT = db.GetRows(strSQL, idParams)
            Else
                strSQL = "select count(i.acqitemid) as qty, i.acqbibid,b.acqtypedesc,p.pcsdetailthai"
                strSQL &= " from lib_acqbib a,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqtype b,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= " where i.acqtypeid = b.acqtypeid"
                strSQL &= " and a.acqbibid   =i.acqbibid"
                strSQL &= " and i.itemstatus not in (16)"
                strSQL &= " and i.processid=p.pcsid"
                strSQL &= " and a.acqbibid   = :sgid"
                strSQL &= " group by i.acqbibid,b.acqtypedesc,p.pcsdetailthai"
                repeatDT = db.GetRows(strSQL, idParams)
            End If

        Catch ex As Exception

        End Try

    End Sub


End Class
