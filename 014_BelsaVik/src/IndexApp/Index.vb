' Builds and maintains the browse and keyword index tables for bibliographic records in an Oracle
' database. The constructor loads indexing policies from lib_ipolicy into IndexList. insertIdx
' reads a record's tag rows from lib_bibdirdf and matches each tag against those policies. It
' turns the subfield text into display, sort, number-sort and keyword forms, then writes through
' addKeyword (heading table lib_i plus type name, posting table lib_p plus type name) or addCallNo
' (lib_icallnumber). removeIdx deletes a record's postings and any heading left unused, and
' updateIdx runs removeIdx then insertIdx; every query goes through the one DbExecute and the
' shared strSQL field.
Imports NorvilorLib2.PublicUtils
Imports NorvilorLib2.DatabaseUtils
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Namespace IndexApp
Friend Class Index
    Private log As New mylog(mylog.logType.IndexApp)
    ''' <summary>
    ''' Shared by every method and overwritten before each statement, so it only ever holds the most
    ''' recently built SQL.
    ''' </summary>
    Private strSQL As String
    Private db As New DbExecute
    ''' <summary>
    ''' Switches two behaviours: which call number tags get an LC sort key in insertIdx, and whether
    ''' tag 246 has a leading English article stripped.
    ''' </summary>
    Public isSAC As Boolean = False

    ''' <summary>
    ''' Stamp of the last policy load in "yyyyMMdd hhmmss" form with Thai culture; it stays empty
    ''' until the constructor has read lib_ipolicy.
    ''' </summary>
    Private lastUpdateRule As String = ""
    ''' <summary>
    ''' One entry per policy row; several entries may share a tagid, and each one produces its own
    ''' index entry for a matching tag.
    ''' </summary>
    Private IndexList As List(Of IndexPolicy)
    ''' <summary>
    ''' Fills IndexList from lib_ipolicy; the object is only usable by insertIdx once this has
    ''' succeeded.
    ''' </summary>
    Public Sub New()
        If IndexList IsNot Nothing AndAlso lastUpdateRule <> "" Then
            If DateDiff(DateInterval.Minute, Now, DateTime.ParseExact(lastUpdateRule, "yyyyMMdd hhmmss", New Globalization.CultureInfo("th-TH"))) <= 60 Then Return
        End If
        ' The type column must name an IdxType member, and display holds a mode letter followed by
        ' subfield codes, read in insertIdx.
        strSQL = "select type, tagid, indicator1, indicator2, subfield, display from lib_ipolicy"
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim _error As String = db.GetError
            If _error <> "" Then
                log.Log("New - " & _error)
                Return
            End If
        End If
        IndexList = New List(Of IndexPolicy)
        For Each row As DataRow In dt.Rows
            ' Rows with an empty type are dropped here because Enum.Parse below would throw on an
            ' empty string.
            If row("type").ToString = "" Then Continue For
            Dim idx As New IndexPolicy
            idx.tagid = row("tagid").ToString
            idx.ind1 = row("indicator1").ToString
            idx.ind2 = row("indicator2").ToString
            idx.subfield = row("subfield").ToString
            idx.display = row("display").ToString
            ' Enum.Parse matches the member name case-sensitively, so a type value that names no
            ' IdxType member throws out of the constructor.
            idx.type = [Enum].Parse(GetType(IdxType), row("type").ToString)
            IndexList.Add(idx)
        Next
        ' Taken only after every row has been added, so a failed query leaves the stamp empty.
        lastUpdateRule = Now.ToString("yyyyMMdd hhmmss", New Globalization.CultureInfo("th-TH"))
    End Sub

    ''' <summary>
    ''' Indexes one record: returns True at once for status "0", True after the loop, and False only
    ''' when the tag query fails or an exception is thrown. Failures inside addKeyword or addCallNo
    ''' are logged there and do not change the result.
    ''' </summary>
    Public Function insertIdx(ByVal bibid As String) As Boolean
        Try
            Dim bibstatus As String = "1"
            strSQL = "select bibstatusid from lib_bibinfo where bibid=:bibid"
            bibstatus = db.GetResult(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
            ' Records with status "0" are reported as success with nothing written, so updateIdx
            ' on such a record ends with only the removal done.
            If bibstatus = "0" Then
                Return True
            End If
            ' Each subfield value holds the whole field, with each subfield introduced by
            ' character 0x1F and its code letter, which is what every regex below relies on.
            strSQL = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:bibid "
            Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
            If dt Is Nothing Then
                Dim _error As String = db.GetError
                If _error <> "" Then
                    log.Log($"insertIdx({bibid}) - {_error}")
                    Return False
                End If
            End If

            For Each dr As DataRow In dt.Rows
                ' Matching uses tagid alone; the policy indicator values only decide, further
                ' down, which record indicator supplies the sort offset.
                Dim idxList As IEnumerable(Of IndexPolicy) = From i As IndexPolicy In IndexList Where i.tagid = dr("tagid").ToString
                If idxList Is Nothing Then
                    Continue For
                End If
                For Each idx As IndexPolicy In idxList
                    Select Case idx.type
                        Case IdxType.AUTHOR, IdxType.TITLE, IdxType.SUBJECT, IdxType.KEYWORD, IdxType.SERIES
                            'เก็บเรียงตามลำดับ ตามชื่อของ Tab แสดง
                            'หัวเรื่อง
                            'ผู้แต่ง
                            'เก็บรายการ
                            'Display = ชื่อของ Tab
                            'อ่านเขต
                            'ตัดหน้า
                            If idx.type = IdxType.SERIES Then idx.type = IdxType.TITLE

                            ' SERIES policies were rewritten to TITLE just above, so series
                            ' headings land in the TITLE tables.
                            Dim strSubfield As String = dr("subfield").ToString
                            ' Tag 505 is split per subfield t: for "\x1FtPart one\x1FtPart two"
                            ' two entries, "Part one" and "Part two", are added. Each has no
                            ' indicator offset, and its sort phrase and keyword are both the
                            ' lowercased display.
                            If idx.tagid = "505" Then
                                Dim phraseDisplay As String = ""
                                For Each ky As Object In Regex.Matches(strSubfield, "(?<=\x1F[t])[^\p{C}]+")
                                    phraseDisplay = replaceText(ky.ToString, "0")
                                    Dim phraseSort As String = LCase(phraseDisplay)
                                    ' Splits a leading number off the sort phrase so it can be
                                    ' stored and sorted separately from the text.
                                    Dim numberSort As String = spritNumber(phraseSort)
                                    phraseSort = spritNonNumber(phraseSort)
                                    Dim KW_Display As String = phraseDisplay
                                    Dim keyword As String = LCase(phraseDisplay)
                                    If keyword <> "" Then addKeyword(idx.type, numberSort, phraseSort, KW_Display, keyword, idx.tagid, bibid)
                                Next
                            Else
                                'display 
                                Dim tmp As String = Mid(idx.display, 3)
                                ' The first character of display picks the mode, and the codes
                                ' start at the third character. "R" drops the listed subfields and
                                ' "K" keeps only them; any other letter leaves the field whole.
                                Select Case Mid(idx.display, 1, 1)
                                    Case "R"
                                        strSubfield = removeSubfield(strSubfield, tmp)
                                    Case "K"
                                        strSubfield = keepSubfield(strSubfield, tmp)
                                End Select

                                Dim phraseDisplay As String
                                ' Subject headings use the variant that turns v, x, y and z
                                ' subdivisions into " -- ", so the display keeps its subdivision
                                ' structure.
                                If idx.type = IdxType.SUBJECT Then  'หัวเรื่อง
                                    phraseDisplay = replaceTextSubject(strSubfield, "0")
                                Else
                                    phraseDisplay = replaceText(strSubfield, "0")
                                End If
                                Dim phraseSort As String
                                ' A policy indicator of "1" means that record indicator gives the
                                ' count of leading characters to skip for sorting. With indicator1
                                ' "4" and text "The cat", replaceText keeps the last 7-4=3
                                ' characters, "cat". ind1 is checked before ind2.
                                If idx.ind1 = "1" Then
                                    If idx.type = IdxType.SUBJECT Then  'หัวเรื่อง อักขระ ตำแหน่งที่ เริ่ม เรียงลำดับรายการนี้ใน OPAC
                                        phraseSort = LCase(replaceTextSubject(strSubfield, dr("indicator1").ToString))
                                    Else
                                        phraseSort = LCase(replaceText(strSubfield, dr("indicator1").ToString))
                                    End If
                                ElseIf idx.ind2 = "1" Then
                                    If idx.type = IdxType.SUBJECT Then  'หัวเรื่อง อักขระ ตำแหน่งที่ เริ่ม เรียงลำดับรายการนี้ใน OPAC
                                        phraseSort = LCase(replaceTextSubject(strSubfield, dr("indicator2").ToString))
                                    Else
                                        phraseSort = LCase(replaceText(strSubfield, dr("indicator2").ToString))
                                    End If
                                Else
                                    If idx.type = IdxType.SUBJECT Then  'หัวเรื่อง 
                                        phraseSort = LCase(replaceTextSubject(strSubfield, ""))
                                    Else
                                        phraseSort = LCase(replaceText(strSubfield, ""))
                                    End If
                                End If

                                Dim numberSort As String = spritNumber(phraseSort)
                                phraseSort = spritNonNumber(phraseSort)

                                ' Subject keywords use the whole field, while other types keep
                                ' only the policy's subfield codes through SplitRegex, where "All"
                                ' keeps every subfield.
                                Dim keyword As String
                                If idx.type = IdxType.SUBJECT Then
                                    keyword = LCase(replaceTextSubject(strSubfield, "0"))
                                Else
                                    keyword = LCase(replaceText(SplitRegex(strSubfield, idx.subfield), "0"))
                                End If

                                ' The article is stripped only from keyword and sort phrase; the
                                ' display still shows it.
                                If isSAC AndAlso idx.tagid = "246" Then
                                    keyword = SpritArticle(keyword)
                                    phraseSort = SpritArticle(phraseSort)
                                End If
                                If Trim(keyword) <> "" Then
                                    ' Commas become spaces so that words joined by a comma are
                                    ' split in the keyword column.
                                    keyword = keyword.Replace(",", " ")
                                    keyword = keyword.Replace("  ", " ")
                                    ' Tag 490 is indexed only when the record's own indicator1 is
                                    ' "1".
                                    If idx.tagid = "490" Then
                                        If dr("indicator1").ToString = "1" Then
                                            addKeyword(idx.type, numberSort, phraseSort, phraseDisplay, keyword, idx.tagid, bibid)
                                        End If
                                    Else
                                        addKeyword(idx.type, numberSort, phraseSort, phraseDisplay, keyword, idx.tagid, bibid)
                                    End If
                                End If
                            End If
                        ' The call number is the first a subfield and first b subfield joined by a
                        ' space: "\x1FaQA76.73\x1FbV53 2010" gives "QA76.73 V53 2010". A missing
                        ' part leaves only the other, after the outer Trim.
                        Case IdxType.CALLNO, IdxType.CALLNOLC, IdxType.CALLNODC, IdxType.CALLNONLM, IdxType.CALLLOCAL 'เลขเรียกหนังสือ
                            Dim strSubfield As String = dr("subfield").ToString
                            '08/02/2555 display bug
                            Dim strA As String = Regex.Match(strSubfield, "(?<=\x1F[a])[^\p{C}]+").Value
                            Dim strB As String = Regex.Match(strSubfield, "(?<=\x1F[b])[^\p{C}]+").Value
                            strSubfield = strA.Trim & " " & strB.Trim
                            strSubfield = strSubfield.Trim
                            ' In SAC mode every call number tag except 082 gets an LC sort key;
                            ' otherwise only 050 and 062 do, and all others take the DC form.
                            If isSAC = True Then
                                If idx.tagid = "082" Then
                                    addCallNo(bibid, strSubfield, idx.tagid, False)
                                Else
                                    addCallNo(bibid, strSubfield, idx.tagid, True)
                                End If
                            Else
                                If idx.tagid = "050" OrElse idx.tagid = "062" Then
                                    addCallNo(bibid, strSubfield, idx.tagid, True)
                                Else
                                    addCallNo(bibid, strSubfield, idx.tagid, False)
                                End If
                            End If
                        ' Publisher entries keep only subfield b and use the publisher variant,
                        ' which also trims trailing ";" and ":".
                        Case IdxType.PUBLISHER
                            Dim strSubfield As String = dr("subfield").ToString
                            'ตัด subfield c,u คง subfield b 
                            strSubfield = keepSubfield(strSubfield, "b")
                            Dim phraseDisplay As String
                            phraseDisplay = replaceTextpublisher(strSubfield, "0")
                            Dim numberSort As String = LCase(spritNumber(phraseDisplay))
                            Dim phraseSort As String = LCase(spritNonNumber(phraseDisplay))
                            Dim keyword As String = LCase(phraseDisplay)
                            If Trim(keyword) <> "" Then
                                keyword = keyword.Replace(",", " ")
                                keyword = keyword.Replace("  ", " ")
                                ' Publisher postings are stored with an empty tag id, unlike the
                                ' other heading types.
                                addKeyword(idx.type, numberSort, phraseSort, phraseDisplay, keyword, "", bibid)
                            End If
                    End Select
                Next
            Next
            Return True
        Catch ex As Exception
            log.Log($"insertIdx({bibid}) - {ex.Message}")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' For each listed type it first reads the heading ids this record posts, then deletes the
    ''' record's postings. It then removes each of those headings whose posting count has dropped to
    ''' zero, so headings shared with other records survive. Call numbers are rows tied to the
    ''' record itself and are deleted by bibid at the end.
    ''' </summary>
    Public Function removeIdx(ByVal BibID As String) As Boolean
        Try
            Dim tmpDt As DataTable
            ' The table names come only from this fixed list, and SERIES needs no entry because
            ' its headings were stored under TITLE.
            For Each indexType As String In {"TITLE", "AUTHOR", "SUBJECT", "KEYWORD", "PUBLISHER"}
                strSQL = "select indexid from lib_p" & indexType & " where bibid=:bibid"
                ' The ids must be read before the delete below; once the postings are gone there
                ' is no way to find which headings this record used.
                tmpDt = db.GetRows(strSQL, New SQLParam(":bibid", BibID, OracleDbType.Varchar2, 100))
                If tmpDt Is Nothing Then
                    Dim _error As String = db.GetError
                    If _error <> "" Then
                        log.Log($"removeIdx({BibID}) - {_error}")
                        Return False
                    End If
                End If
                strSQL = "delete lib_p" & indexType & " where bibid=:bibid"
                db.Execute(strSQL, New SQLParam(":bibid", BibID, OracleDbType.Varchar2, 100))
                For Each dr As DataRow In tmpDt.Rows
                    strSQL = "select count(*) from lib_p" & indexType & " where indexid=:indexid"
                    ' Counted after the delete, so only postings from other records keep the
                    ' heading alive.
                    Dim count As Integer = db.ExecuteScalar(strSQL, New SQLParam(":indexid", dr("indexid").ToString, OracleDbType.Varchar2, 100))
                    If count = 0 Then
                        strSQL = "delete lib_i" & indexType & " where indexid=:indexid"
                        db.Execute(strSQL, New SQLParam(":indexid", dr("indexid").ToString, OracleDbType.Varchar2, 100))
                    End If
                Next
            Next
            strSQL = "delete lib_icallnumber where bibid=:bibid"
            db.Execute(strSQL, New SQLParam(":bibid", BibID, OracleDbType.Varchar2, 100))
            Return True
        Catch ex As Exception
            log.Log($"removeIdx({BibID}) - {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stops at the first failure; if insertIdx fails after removeIdx succeeded, the record's
    ''' earlier entries are already gone.
    ''' </summary>
    Public Function updateIdx(ByVal BibID As String) As Boolean
        If removeIdx(BibID) = False Then Return False
        If insertIdx(BibID) = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Cleans a field for display or sorting. "#" marks a blank indicator and is removed from
    ''' cutText, and each delimiter with its code becomes a space. Runs of whitespace are collapsed
    ''' and leftover 0x1E or 0x1F characters are removed. With "0", "\x1FaHistory.\x1FxThailand."
    ''' gives "History. Thailand".
    ''' </summary>
    Private Function replaceText(ByVal strInput As String, ByVal cutText As String) As String
        'ปรับปรุง 20090828
        'ตัดช่องว่างไม่น้อยกว่า 2 ออกเหลือ 1 ช่อง
        '1. subfield
        '2. หลังตัด subfield ออก

        cutText = Replace(cutText, "#", "")
        ' Replacing the delimiter with a space rather than nothing keeps the last word of one
        ' subfield apart from the first word of the next.
        strInput = Regex.Replace(strInput, "\x1F.", " ")
        strInput = Regex.Replace(strInput, "\s{2,}", " ")
        strInput = Replace(strInput, Chr(&H1E), "")
        strInput = Replace(strInput, Chr(&H1F), "")
        strInput = Trim(strInput)

        If strInput.Length > 0 Then
            ' A blank or non-numeric cutText trims only trailing periods; a number trims the wider
            ' set ". / , -".
            If Trim(cutText) = "" OrElse IsNumeric(cutText) = False Then
                'bug มีบาง record หลังจากตัด . ที่ท้ายสุด ของหัวเรื่อง ภาษาไทย แล้วยังมี . ต่อท้ายอีก
                strInput = strInput.TrimEnd(".").Trim    '01/02/2555
            Else
                ' Characters are dropped only when the text is longer than the count, so "0" or an
                ' oversized count leaves the text whole apart from trimming.
                If CInt(cutText) > 0 AndAlso strInput.Length > CInt(cutText) Then strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(cutText)))
                'action Card การกำกับ ให้ใส่ในฐานข้อมูล ให้มีจุดไว้หลงเหลืออยู่ 02/06/2013
                strInput = strInput.TrimEnd(".", "/", ",", "-").Trim    '19/11/2551
            End If
        End If
        Return strInput
    End Function

    ''' <summary>
    ''' Same steps as replaceText, except v, x, y and z subdivisions are first turned into " -- ".
    ''' "\x1FaThailand\x1FxHistory\x1FyTo 1500." gives "Thailand -- History -- To 1500".
    ''' </summary>
    Private Function replaceTextSubject(ByVal strInput As String, ByVal cutText As String) As String
        'ปรับปรุง 20090828
        'ตัดช่องว่างไม่น้อยกว่า 2 ออกเหลือ 1 ช่อง
        '1. subfield
        '2. หลังตัด subfield ออก

        cutText = Replace(cutText, "#", "")
        ' This must run before the generic delimiter replacement on the next line, which would
        ' otherwise turn these codes into plain spaces.
        strInput = Regex.Replace(strInput, "\x1F[vxyz]", " -- ")  '15/01/2554 ทำตาม Spec IFLA เปลี่ยน subfiled code
        strInput = Regex.Replace(strInput, "\x1F.", " ")
        strInput = Regex.Replace(strInput, "\s{2,}", " ")
        strInput = Replace(strInput, Chr(&H1E), "")
        strInput = Replace(strInput, Chr(&H1F), "")
        strInput = Trim(strInput)

        If strInput.Length > 0 Then
            If Trim(cutText) = "" OrElse IsNumeric(cutText) = False Then
                'bug มีบาง record หลังจากตัด . ที่ท้ายสุด ของหัวเรื่อง ภาษาไทย แล้วยังมี . ต่อท้ายอีก
                strInput = strInput.TrimEnd(".").Trim    '01/02/2555
            Else
                If CInt(cutText) > 0 AndAlso strInput.Length > CInt(cutText) Then strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(cutText)))
                'action Card การกำกับ ให้ใส่ในฐานข้อมูล ให้มีจุดไว้หลงเหลืออยู่ 02/06/2013 
                strInput = strInput.TrimEnd(".", "/", ",", "-").Trim    '19/11/2551
            End If
        End If
        Return strInput
    End Function

    ''' <summary>
    ''' Same steps as replaceTextSubject, except with a numeric cutText the trailing trim also
    ''' removes ";" and ":". For example "\x1FbPenguin," with "0" gives "Penguin".
    ''' </summary>
    Private Function replaceTextpublisher(ByVal strInput As String, ByVal cutText As String) As String
        'ปรับปรุง 20090828
        'ตัดช่องว่างไม่น้อยกว่า 2 ออกเหลือ 1 ช่อง
        '1. subfield
        '2. หลังตัด subfield ออก

        cutText = Replace(cutText, "#", "")
        strInput = Regex.Replace(strInput, "\x1F[vxyz]", " -- ")  '15/01/2554 ทำตาม Spec IFLA เปลี่ยน subfiled code
        strInput = Regex.Replace(strInput, "\x1F.", " ")
        strInput = Regex.Replace(strInput, "\s{2,}", " ")
        strInput = Replace(strInput, Chr(&H1E), "")
        strInput = Replace(strInput, Chr(&H1F), "")
        strInput = Trim(strInput)

        If strInput.Length > 0 Then
            If Trim(cutText) = "" OrElse IsNumeric(cutText) = False Then
                'bug มีบาง record หลังจากตัด . ที่ท้ายสุด ของหัวเรื่อง ภาษาไทย แล้วยังมี . ต่อท้ายอีก
                strInput = strInput.TrimEnd(".").Trim    '01/02/2555
            Else
                If CInt(cutText) > 0 AndAlso strInput.Length > CInt(cutText) Then strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(cutText)))
                strInput = strInput.TrimEnd(".", "/", ",", "-", ";", ":").Trim    '19/11/2551
            End If
        End If
        Return strInput
    End Function

    ''' <summary>
    ''' Removes one leading English article, checked on the lowercased text. "The Hobbit" gives
    ''' "Hobbit", while "Theory" is kept because each check needs the trailing space.
    ''' </summary>
    Private Function SpritArticle(ByVal strInput As String) As String
        strInput = Trim(strInput)
        Dim KeepArticle As Boolean = True

        ' Select Case on True runs the first case whose condition is True, so at most one article
        ' is removed.
        Select Case KeepArticle
            Case strInput.ToLower.StartsWith("a ")
                strInput = Mid(strInput, 3)
            Case strInput.ToLower.StartsWith("an ")
                strInput = Mid(strInput, 4)
            Case strInput.ToLower.StartsWith("the ")
                strInput = Mid(strInput, 5)
        End Select

        ' Commas become spaces and runs of spaces collapse, matching the keyword clean-up in
        ' insertIdx.
        strInput = strInput.Replace(",", " ")
        strInput = Regex.Replace(strInput, "\s{2,}", " ")
        strInput = Trim(strInput)

        Return strInput
    End Function

    ''' <summary>
    ''' The codes, with commas and spaces removed, form a regex character class. Each matching
    ''' delimiter, its code and its text up to the next control character are deleted: removing "b"
    ''' from "\x1FaTitle\x1Fbsub\x1Fcresp" leaves "\x1FaTitle\x1Fcresp".
    ''' </summary>
    Private Function removeSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        subfieldCode = subfieldCode.Replace(",", "").Replace(" ", "")
        Return Regex.Replace(subfield, "\x1F[" & subfieldCode & "][^\p{C}]+", "")
    End Function

    ''' <summary>
    ''' The negated class deletes every subfield whose code is not listed; "a,b" becomes "ab" and
    ''' keeps only a and b.
    ''' </summary>
    Private Function keepSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        subfieldCode = subfieldCode.Replace(",", "").Replace(" ", "")
        Return Regex.Replace(subfield, "\x1F[^" & subfieldCode & "][^\p{C}]+", "")
    End Function

    ''' <summary>
    ''' Returns the chosen subfields as plain text joined by spaces. With codes "a",
    ''' "\x1FaTitle\x1Fbsub" gives "Title".
    ''' </summary>
    Private Function SplitRegex(ByVal strInput As String, ByVal Subfield_Codes As String) As String
        ' ฟังก์ชั่นสำหรับเลือก Subfield ที่ต้องการออกจาก 1 tag
        ' Subfield_Codes นี้ สามารถเลือกได้หลายตัว เช่น ab
        If Subfield_Codes = "All" Then
            ' "All" must match exactly, since this comparison is case-sensitive; any other value
            ' is read as a list of codes.
            Return Regex.Replace(strInput, "\x1F.", " ").Trim
        End If

        Subfield_Codes = Subfield_Codes.Replace(",", "").Replace(" ", "")
        'แยก Subfield ที่ต้องการ Output ออกมา
        Dim strTmp As String = Regex.Replace(strInput, "\x1F[^" & Subfield_Codes & "][^\p{C}]+", "")
        'ตัด Subfield ที่เหลือออก
        strTmp = Regex.Replace(strTmp, "\x1F.", " ")
        Return strTmp.Trim
    End Function

    ''' <summary>
    ''' Returns a leading integer that does not start with zero: "1984 and after" gives "1984",
    ''' while "007 file" gives "".
    ''' </summary>
    Public Function spritNumber(ByVal _subfield As String) As String
        'ตัดตัวเลขที่อยู่ต้นประโยค
        Dim retText As String = Regex.Match(_subfield, "^([1-9][0-9]*)").Value
        retText = retText.Replace(",", "")
        Return retText
    End Function

    ''' <summary>
    ''' Returns what follows the number spritNumber would take, keeping any leading space: "1984 and
    ''' after" gives " and after". Text without a leading number comes back unchanged.
    ''' </summary>
    Public Function spritNonNumber(ByVal _subfield As String) As String
        Dim retText As String = Regex.Match(_subfield, "^([1-9][0-9]*)").Value
        retText = Mid(_subfield, retText.Length + 1)
        Return retText
    End Function

    ''' <summary>
    ''' The heading table is lib_i and the posting table is lib_p, each followed by the IdxType
    ''' member name, so member names must match the table suffixes. It reuses a heading with the
    ''' same display text regardless of case, or else adds one with the next id. It then adds one
    ''' posting linking the heading to the record.
    ''' </summary>
    Private Sub addKeyword(ByVal type As IdxType, ByVal _numbersort As String, ByVal _phrasesort As String, ByVal _phrasedisplay As String, ByVal _keyword As String, ByVal _tagID As String, ByVal _bibID As String)
        Dim tableName As String = type.ToString
        Dim indexID As Integer
        Dim postID As Integer
        Dim _error As String = ""
        indexID = findIIndexID(tableName, _phrasedisplay)
        ' A zero from findIIndexID covers both "not found" and a failed lookup, so either way a
        ' new heading is inserted.
        If indexID = 0 Then
            indexID = findMaxIIndexID(tableName)
            ' The -1 from findMaxIIndexID marks a failed query; the method stops before inserting
            ' anything.
            If indexID = -1 Then Return
            strSQL = "insert into lib_i" & tableName & "(indexid, numbersort, phrasesort, phrasedisplay, keyword) "
            strSQL += "values(:indexid, :numbersort, :phrasesort, :phrasedisplay, :keyword)"
            db.Execute(strSQL, New SQLParam(":indexid", indexID.ToString, OracleDbType.Varchar2, 100),
                           New SQLParam(":numbersort", _numbersort, OracleDbType.Varchar2, 100),
                           New SQLParam(":phrasesort", _phrasesort, OracleDbType.Varchar2, 100),
                           New SQLParam(":phrasedisplay", _phrasedisplay, OracleDbType.Varchar2, 100),
                           New SQLParam(":keyword", _keyword, OracleDbType.Varchar2, 100))
            _error = db.GetError
            If _error <> "" Then
                log.Log($"addKeyword({_bibID}) - {_error}")
                Return
            End If
        End If

        ' A record gets at most one posting per heading, so a second tag yielding the same heading
        ' adds nothing new.
        postID = countIPostID(tableName, indexID, _bibID)
        If postID = 0 Then 'เพิ่ม พาธ เมื่อไม่มี tite นี้ใน bib นี้
            postID = findMaxIPostID(tableName)
            strSQL = "insert into lib_p" & tableName & "(postid, indexid, bibid, tagid) "
            strSQL += "values(:postid, :indexid, :bibid, :tagid)"
            db.Execute(strSQL, New SQLParam(":postid", postID.ToString, OracleDbType.Varchar2, 100),
                           New SQLParam(":indexid", indexID.ToString, OracleDbType.Varchar2, 100),
                           New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                           New SQLParam(":tagid", _tagID, OracleDbType.Varchar2, 100))
            _error = db.GetError
            If _error <> "" Then
                log.Log($"addKeyword({_bibID}) - {_error}")
                Return
            End If
        Else 'กรณี เคยบันทึกแล้ว แต่เป็น 222 และ ในรอบนี้จะบันทึก 245
            ' A 245 posting replaces an earlier 222 posting of the same heading for this record by
            ' retagging it. The reverse case, a 222 arriving after a 245, leaves the posting as it
            ' is. The update targets the posting table of tableName.
            If _tagID = "245" Then
                If countIPostID222(tableName, indexID, _bibID) > 0 Then 'เดิมเป็น 222
                    'ให้ update ให้เป็น 245
                    strSQL = "update lib_p" & tableName & " set tagid='245' where bibid=:bibid and indexid=:indexid and tagid='222' "
                    db.Execute(strSQL, New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                                   New SQLParam(":indexid", indexID.ToString, OracleDbType.Varchar2, 100))
                    _error = db.GetError
                    If _error <> "" Then
                        log.Log($"addKeyword({_bibID}) - {_error}")
                        Return
                    End If
                Else
                    'เดิมไม่ใช่ 222 ยังกับ 245 ไม่ต้องทำต่อ
                End If
            Else
                'เช็คแล้ว กรณีที่ พาธ มีอยู่แล้ว ตาก 245 ในกรณ่จะปัอน 222 ไม่ต้องทำอะไรต่อ
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the lowercased stored display with the lowercased input, so headings differing only
    ''' in case share one id. Not-found and query failure both return 0, with the failure logged.
    ''' </summary>
    Private Function findIIndexID(ByVal _tableName As String, ByVal _phrasedisplay As String) As Integer
        strSQL = "select indexid from lib_i" & _tableName & " where lower(phrasedisplay)=:phrasedisplay"
        Dim indexID As String = db.GetResult(strSQL, New SQLParam(":phrasedisplay", _phrasedisplay.ToLower, OracleDbType.Varchar2, 100))
        If indexID = "" Then
            Dim _error As String = db.GetError
            If _error <> "" Then log.Log($"findIIndexID({_tableName}, {_phrasedisplay}) - {_error}")
            Return 0
        Else
            Return CInt(indexID)
        End If
    End Function

    ''' <summary>
    ''' nvl gives 1 for an empty table; -1 means the query failed. addCallNo also uses this with
    ''' "CALLNUMBER" to number rows of lib_icallnumber.
    ''' </summary>
    Private Function findMaxIIndexID(ByVal _tableName As String) As Integer
        strSQL = "select nvl(max(indexid), 0)+1 from lib_i" & _tableName
        Dim indexID As Integer = db.ExecuteScalar(strSQL)
        Dim _error As String = db.GetError
        If _error <> "" Then
            log.Log($"findMaxIIndexID({_tableName}) - {_error}")
            Return -1
        End If
        Return indexID
    End Function
    ''' <summary>
    ''' Same scheme as findMaxIIndexID applied to postid in a posting table: 1 when empty, -1 on
    ''' failure.
    ''' </summary>
    Private Function findMaxIPostID(ByVal _tableName As String) As Integer
        strSQL = "select nvl(max(postid), 0)+1 from lib_p" & _tableName
        Dim postID As Integer = db.ExecuteScalar(strSQL)
        Dim _error As String = db.GetError
        If _error <> "" Then
            log.Log($"addKeyword({_tableName}) - {_error}")
            Return -1
        End If
        Return postID
    End Function

    ''' <summary>
    ''' A failed count is logged and reported as 0, which addKeyword treats as "no posting yet".
    ''' </summary>
    Private Function countIPostID(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _bibID As String) As Integer
        strSQL = "select count(*) from lib_p" & _tableName & " where bibid=:bibid and indexid=:indexid"
        Dim cc As Integer = db.ExecuteScalar(strSQL, New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                                                     New SQLParam(":indexid", _indexID.ToString, OracleDbType.Varchar2, 100))
        Dim _error As String = db.GetError
        If _error <> "" Then
            log.Log($"countIPostID({_tableName}, {_indexID}, {_bibID}) - {_error}")
            Return 0
        Else
            Return cc
        End If
    End Function

    ''' <summary>
    ''' Counts only postings still tagged 222, which lets addKeyword decide whether to retag them as
    ''' 245.
    ''' </summary>
    Private Function countIPostID222(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _bibID As String) As Integer
        strSQL = "select count(*) from lib_p" & _tableName & " where bibid=:bibid and indexid=:indexid and tagid='222' "
        Dim cc As Integer = db.ExecuteScalar(strSQL, New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                                                     New SQLParam(":indexid", _indexID.ToString, OracleDbType.Varchar2, 100))
        Dim _error As String = db.GetError
        If _error <> "" Then
            log.Log($"countIPostID222({_tableName}, {_indexID}, {_bibID}) - {_error}")
            Return 0
        Else
            Return cc
        End If
    End Function

    ''' <summary>
    ''' The sort key comes from the LC formatter or the DC formatter depending on _isLC. A row is
    ''' added only when this record has no call number equal to the raw text, ignoring case. Each
    ''' row belongs to one record, unlike the shared heading tables.
    ''' </summary>
    Private Sub addCallNo(ByVal _bibID As String, ByVal _subfield As String, ByVal _tagID As String, ByVal _isLC As Boolean)
        Dim callNumSort As String = ""
        If _isLC Then
            callNumSort = NewCallNoSort.CallNoLC.NormalLC(_subfield, False).format
        Else
            callNumSort = New callNumber().addDCCallNumber(_subfield)
        End If

        strSQL = "select count(*) from lib_icallnumber where bibid=:bibid and lower(callnum)=:callnum"
        ' Compared against the raw call number text, not the sort key, so two spellings that sort
        ' alike are still stored separately.
        Dim count As Integer = db.ExecuteScalar(strSQL, New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                                                        New SQLParam(":callnum", _subfield.ToLower, OracleDbType.Varchar2, 100))
        If count = 0 Then
            Dim indexID As Integer = findMaxIIndexID("CALLNUMBER")
            strSQL = "insert into lib_icallnumber(indexid, bibid, callnum, callnumsort, tagid) "
            strSQL += "values(:indexid, :bibid, :callnum, :callnumsort, :tagid)"
            db.Execute(strSQL, New SQLParam(":indexid", indexID.ToString, OracleDbType.Varchar2, 100),
                           New SQLParam(":bibid", _bibID, OracleDbType.Varchar2, 100),
                           New SQLParam(":callnum", _subfield, OracleDbType.Varchar2, 100),
                           New SQLParam(":callnumsort", callNumSort, OracleDbType.Varchar2, 100),
                           New SQLParam(":tagid", _tagID, OracleDbType.Varchar2, 100))
            Dim _error As String = db.GetError
            If _error <> "" Then
                log.Log($"addDCCallNumber({_bibID}, {_subfield}, {_tagID}) - {_error}")
                Return
            End If
        End If

    End Sub

End Class
End Namespace
