' Finds possible duplicate catalog and acquisition records, and saves acquisition record type
' settings, by building SQL text from normalized title, author and ISBN/ISSN input and running it
' through DbExecute. One Duplicatecheck builds a single combined catalog query. The other takes a
' column-check pattern and chains REPEAT_ISN, REPEAT_AUTHOR and REPEAT_NAME, so that each stage's
' quoted BIBID list from convertlist narrows the next query. DuplicateACQRecord matches the same
' kind of input against lib_acqrecord and reports ACQRECID values. Several methods share StrSQL
' and the private Title/Author/ISN backing fields as scratch space, and the public database
' methods other than the pattern-based Duplicatecheck copy DbExecute.GetError into GETError when
' they finish.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports BelsaVik

Partial Public Class ACQ_RECORD
    Dim formId As Integer = GlobalVar._AcqSQL
    ''' <summary>
    ''' Class-level query buffer. The three-argument Duplicatecheck, REPEAT_AUTHOR, REPEAT_NAME and
    ''' both DuplicateACQRecord overloads overwrite it, so after any call it holds only the last
    ''' query built.
    ''' </summary>
    Dim StrSQL As String = ""
    Dim objClass As New AcqClass
    Dim currentPath As String

#Region "Property"

    ''' <summary>
    ''' The backing fields _Title, _Author and _ISN are written directly by the duplicate checks to
    ''' hold the normalized, quote-doubled search text, and those values stay in place between
    ''' calls.
    ''' </summary>
    Private Property Title As String
    Private Property Author As String
    Private Property ISN As String
    Property BIBID As String
    ''' <summary>
    ''' Set by the four-argument DuplicateACQRecord: True when matching acquisition records were
    ''' found, False when none were.
    ''' </summary>
    Property StateDuplicate As Boolean
    Property CountDuplicate As String
    Property ACQCode As String
    ''' <summary>
    ''' Filled from DbExecute.GetError inside Finally blocks, so it is updated even when the query
    ''' throws.
    ''' </summary>
    Property GETError As String
#End Region
#Region "Repeat Duplicate Function"

    ''' <summary>
    ''' Use ONลDatabase
    ''' </summary>
    ''' <param name="Title">Text Title Add Record To Check</param>
    ''' <param name="Author">Text Author Add Record To Check</param>
    ''' <param name="ISN">Text ISN Add Record To Check</param>
    ''' <returns>ArrayList BibID</returns>
    Function Duplicatecheck(ByVal Title As String, ByVal Author As String, ByVal ISN As String) As ArrayList
        ' Builds one catalog query with an equality condition for each non-empty input and returns
        ' the matching BIBIDs as strings. Exceptions are rethrown after GETError is recorded.
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim dtEdit As New DataTable
        Dim bSWAndOperator As Boolean = False

        Dim BIBID As String = ""
        Dim checkTxt As String = ""
        Dim Duplicate As String = ""
        Dim ls As New ArrayList

        ' Joining the three inputs tests all of them for emptiness in one check. When all are
        ' empty the function exits without assigning a result, so the caller receives Nothing
        ' rather than an empty list.
        checkTxt = String.Format("{0}{1}{2}", Title, Author, ISN)
        If checkTxt.Length = 0 Then
            Exit Function
        End If

        Try
            ' The FROM clause depends on which inputs are filled. ISN alone reads lib_bibisbn
            ' only, and Author alone reads lib_bibinfo only, keeping BIBSTATUSID <> 0. Every other
            ' mix, including Title alone, joins lib_bibisbn, lib_bibinfo and V_BIBTITLE so that
            ' all three aliases used below exist.
            If Title.Length = 0 And Author.Length = 0 And ISN.Length <> 0 Then 'อย่างเดียว
                StrSQL = "SELECT
                            bisn.bibid
                        FROM
                            lib_bibisbn   bisn
                        WHERE "
            ElseIf Title.Length = 0 And Author.Length <> 0 And ISN.Length = 0 Then 'อย่างเดียว
                StrSQL = "SELECT
                            binf.bibid
                        FROM
                            lib_bibinfo  binf 
                        WHERE binf.BIBSTATUSID <> 0 AND "
            Else
                StrSQL = "SELECT
                            bisn.bibid
                        FROM
                            lib_bibisbn   bisn
                            INNER JOIN lib_bibinfo   binf ON bisn.bibid = binf.bibid
                            INNER JOIN V_BIBTITLE bt ON bisn.bibid = bt.bibid
                            --INNER join LIB_PTITLE pt On bisn.bibid = pt.bibid
                            --inner join LIB_ITITLE it ON pt.INDEXID = it.INDEXID
                        WHERE binf.BIBSTATUSID <> 0 AND "
            End If

            ' bSWAndOperator starts False, so the first condition follows the WHERE text directly
            ' and each later condition is preceded by " and ".
            If Title.Length <> 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                ' Only spaces are stripped and case is folded, matching the replace(lower(...))
                ' applied to bt.title. So "The Cat" and "thecat" compare equal, while punctuation
                ' still has to match exactly.
                _Title = Replace(Title, " ", "") 'ตัดช่องว่าง
                _Title = _Title.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
                _Title = _Title.ToLower() 'To LowerCase

                StrSQL &= String.Format("replace(lower(bt.title), ' ', '') = '{0}' ", _Title)
            End If

            If Author.Length <> 0 Then
                _Author = Author.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
                _Author = _Author.Replace(" ", "")
                _Author = _Author.ToLower() 'To LowerCase
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format(" replace(lower(binf.AUTHOR), ' ', '') = '{0}' ", _Author)
            End If

            If ISN.Length <> 0 Then
                ' Here the ISBN is only quote-doubled, space-stripped and lowercased, then
                ' compared with the raw ISBNISSN column. It is not normalized or converted to 13
                ' digits as in REPEAT_ISN.
                _ISN = ISN.Replace("'", "''").Replace(" ", "").ToLower()
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format(" replace(lower(bisn.ISBNISSN), ' ', '') = '{0}'", _ISN)
            End If
            ' A Nothing or empty table leaves the list empty. Otherwise each row adds its BIBID as
            ' a string.
            dt = dbexe.GetRows(StrSQL)
            If dt IsNot Nothing Then
                If dt.Rows.Count <> 0 Then
                    For Each dr2 As DataRow In dt.Rows
                        ls.Add(dr2("BIBID").ToString)
                    Next
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            Me._GETError = dbexe.GetError
        End Try
        Return ls

    End Function
    ''' <summary>
    ''' Use ONลCache
    ''' </summary>
    ''' <param name="Title">Text Title Add Record To Check</param>
    ''' <param name="Author">Text Author Add Record To Check</param>
    ''' <param name="ISN">Text ISN Add Record To Check</param>
    ''' <param name="COLCHECK">Text Column Check</param>
    ''' <returns>ArrayList BibID</returns>
    Function Duplicatecheck(ByVal Title As String, ByVal Author As String, ByVal ISN As String, ByVal COLCHECK As String) As ArrayList
        ' Checks the catalog in stages chosen by COLCHECK and returns bare BIBID strings.
        ' Exceptions are rethrown, and GETError is not updated here.
        Dim ls As New ArrayList
        Try
            Dim bSWAndOperator As Boolean = False

            Dim minMatch As Integer = 0

            Dim BIBID As String = ""
            Dim checkTxt As String = ""
            'Setup Txt
            Dim Duplicate As String = ""
            'Setup Txt
            checkTxt = String.Format("{0}{1}{2}", Title, Author, ISN)
            If checkTxt.Length = 0 Then
                Exit Function
            End If
            ' Each pattern runs its stages in a fixed order (ISN, then author, then title) and
            ' passes the previous stage's quoted BIBID list as a filter, so every stage can only
            ' narrow the set. An empty stage result stops the chain with no matches, and a pattern
            ' not listed here leaves Duplicate empty and returns an empty list.
            Select Case COLCHECK
                Case "/Title/Author/ISN/"
                    Duplicate = REPEAT_ISN(ISN) 'ห้ามลบ
                    If Duplicate.Length <> 0 Then
                        Duplicate = REPEAT_AUTHOR(Author, Duplicate) 'ลำดับที่ 1
                        If Duplicate.Length <> 0 Then
                            Duplicate = REPEAT_NAME(Title, Duplicate) 'ลำดับที่ 2
                        End If
                    End If
                Case "/Title/Author/"
                    ' Duplicate is still empty at this point, so the author query runs over the
                    ' whole catalog without a BIBID filter.
                    Duplicate = REPEAT_AUTHOR(Author, Duplicate) 'ลำดับที่ 1
                    If Duplicate.Length <> 0 Then
                        Duplicate = REPEAT_NAME(Title, Duplicate) 'ลำดับที่ 2
                    End If
                Case "/Title/ISN/"
                    Duplicate = REPEAT_ISN(ISN) 'ห้ามลบ
                    If Duplicate.Length <> 0 Then
                        Duplicate = REPEAT_NAME(Title, Duplicate) 'ลำดับที่ 2
                    End If
                Case "/Author/ISN/"
                    Duplicate = REPEAT_ISN(ISN) 'ห้ามลบ
                    If Duplicate.Length <> 0 Then
                        Duplicate = REPEAT_AUTHOR(Author, Duplicate) 'ลำดับที่ 1
                    End If
                Case "/Title/"
                    Duplicate = REPEAT_NAME(Title, Duplicate) 'ลำดับที่ 2
                Case "/Author/"
                    Duplicate = REPEAT_AUTHOR(Author, Duplicate) 'ลำดับที่ 1
                Case "/ISN/"
                    Duplicate = REPEAT_ISN(ISN) 'ห้ามลบ
                Case ""
                    minMatch = 0
            End Select

            ' convertlist output such as "'101','205'" is split on commas and the quotes are
            ' removed, giving the list entries "101" and "205".
            If Duplicate.Length <> 0 Then
                For Each bid As String In Duplicate.Split(","c)
                    ls.Add(bid.Replace("'", ""))
                Next
            End If
            Return ls
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Converts a 10-character ISBN to its 13-digit 978 form. Any input that is not 10 characters
    ''' long, or whose first nine characters are not numeric, comes back unchanged, so 13-digit
    ''' values pass through. The tenth (check) character is dropped and a new check digit is
    ''' computed.
    ''' </summary>
    Shared Function convert10to13(ByRef s As String) As String

        'ถ้า s ไม่ใช่ 10 หลัก
        If s.Length <> 10 Then

            'ให้ออกทันทีด้วย s เดิม
            Return s
        End If

        'ถ้านำสตริงตั้งแต่ซ้ายไป 9 ตัวอักษรมาแปลงเป็นตัวเลข แล้วเกิด error
        '(หมายความว่า s นี้ชัดเจนว่าไม่น่าจะเป็น ISBN 10 จริง ๆ)
        If Not IsNumeric(Mid(s, 1, 9)) Then

            'ให้ออกทันทีด้วย s เดิม
            Return s
        End If

        '*** ฉีก ISBN ออกเป็น 2 ส่วน ***
        '***********************
        '* ส่วนรหัส ISBN 978   *
        '* ส่วนเลข ISBN 10 เดิม *
        '***********************
        Dim ss As String = "978" & Mid(s, 1, 9)  'เอาทั้ง 2 ส่วนมาต่อกัน
        ' r starts at 30, the weighted sum of the fixed prefix digits 9 and 7 (9 + 3×7), so the
        ' loop only covers positions 3 to 12. Each pass adds an odd-position digit with weight 1
        ' and the even-position digit after it with weight 3.
        Dim r As Integer = 30
        ' Example: 0306406152 gives ss = 978030640615. The pairs (8,0), (3,0), (6,4), (0,6) and
        ' (1,5) add 8, 3, 18, 18 and 16, so r = 93 and the check digit is (10 − 3) Mod 10 = 7,
        ' giving 9780306406157. The outer Mod 10 turns a remainder of 0 into check digit 0 instead
        ' of 10.
        Dim i As Integer = 4

        'บวกเลขแต่ละหลัก(ยกเว้นหลักที่ 13 สุดท้าย) ขึ้น r ที่เก็บผลบวกทั้งหมด
        While i <= 12
            r += System.Convert.ToInt32(Mid(ss, (i - 1), 1)) + (3 * System.Convert.ToInt32(Mid(ss, i, 1)))
            i += 2
        End While

        'เลขตัวสุดท้ายในรหัส ISBN 13 ต้องเท่ากับ r เติมให้เป็นเลข 10
        Return ss & ((10 - (r Mod 10)) Mod 10).ToString
    End Function
    ''' <summary>
    ''' Turns a table's BIBID column into a quoted, comma-separated list for IN(...) clauses; rows
    ''' 101 and 205 give "'101','205'". An empty table gives "", and any exception returns whatever
    ''' text was built so far.
    ''' </summary>
    Shared Function convertlist(ByVal dt As DataTable) As String
        Dim _text As String = ""
        Dim arr_list As New ArrayList
        Try
            If dt.Rows.Count <> 0 Then
                For Each dr1 As DataRow In dt.Rows
                    arr_list.Add(dr1("BIBID").ToString)
                Next
                For Each txt As String In arr_list
                    _text &= "'" & txt.ToString & "',"
                Next
                If _text.Length <> 0 Then
                    ' Mid removes the trailing comma left by the loop.
                    _text = Mid(_text, 1, Len(_text) - 1) '('ID1','ID2','ID3')
                End If

            End If
            Return _text
        Catch ex As Exception
            Return _text
        End Try
    End Function

    ''' <summary>
    ''' Finds BIBIDs whose NORMALISBNISSN equals the normalized ISN, optionally limited to the
    ''' quoted BIBID list, and returns them in convertlist form. Operators = 1 switches to a LIKE
    ''' match and returns the SQL text instead of the IDs. Errors return "".
    ''' </summary>
    Private Function REPEAT_ISN(ByRef ISN As String, Optional ByVal BIBID As String = "", Optional ByVal Operators As Integer = 0) As String
        Dim _text As String = ""
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            Dim _ISN As String = ISN
            Dim sqlRepeat As String = ""
            ' Example: "0-306-40615-2 (pbk.)" is cut before "(", stripped of hyphens and spaces to
            ' "0306406152", cut at the first character outside A–Z, a–z and 0–9, and then
            ' converted to "9780306406157".
            _ISN = Text.RegularExpressions.Regex.Split(_ISN, "[\(\{\[\?]")(0)
            _ISN = Text.RegularExpressions.Regex.Replace(_ISN, "[\p{P}\p{S}\s]", "") 'To Remove Both Puncuation and Symbol Characters.
            _ISN = Text.RegularExpressions.Regex.Split(_ISN, "[^A-Za-z0-9]")(0)
            _ISN = convert10to13(_ISN)

            ' When normalization leaves nothing, no query runs and "" is returned, which ends the
            ' caller's chain.
            If _ISN.Length <> 0 Then
                sqlRepeat = "SELECT
                            DISTINCT(bisn.bibid)
                        FROM
                            lib_bibisbn   bisn
                        WHERE "
                Select Case Operators
                    Case 0
                        sqlRepeat &= String.Format(" bisn.NORMALISBNISSN = '{0}'", _ISN)
                    Case 1
                        sqlRepeat &= String.Format(" bisn.NORMALISBNISSN LIKE '%{0}%'", _ISN)
                End Select
                If BIBID.Length <> 0 Then
                    sqlRepeat &= String.Format(" AND bisn.bibid In({0})", BIBID)
                End If
                dt = dbexe.GetRows(sqlRepeat)
                _text = convertlist(dt)
            End If
            If Operators = 1 Then
                Return sqlRepeat
            End If
            Return _text
        Catch ex As Exception
            Return _text
        End Try
    End Function
    ''' <summary>
    ''' Finds catalog records with bibstatusid &lt;&gt; 0 whose author, with spaces removed and
    ''' lowercased on both sides, equals the input. It uses the same BIBID filter and Operators
    ''' conventions as REPEAT_ISN, but builds its query in the shared StrSQL field.
    ''' </summary>
    Private Function REPEAT_AUTHOR(ByRef AUTHOR As String, Optional ByVal BIBID As String = "", Optional ByVal Operators As Integer = 0) As String
        Dim _text As String = ""
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            Dim _Author As String = AUTHOR
            _Author = AUTHOR.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
            _Author = _Author.Replace(" ", "")
            _Author = _Author.ToLower() 'To LowerCase
            If _Author.Length <> 0 Then
                StrSQL = "SELECT
                            binf.bibid
                        FROM
                            lib_bibinfo binf
                        WHERE
                            binf.bibstatusid <> 0"
                If AUTHOR.Length <> 0 Then
                    Select Case Operators
                        Case 0
                            StrSQL &= String.Format(" AND replace(lower(binf.author), ' ', '') = '{0}'", _Author)
                        Case 1
                            StrSQL &= String.Format(" AND replace(lower(binf.author), ' ', '') LIKE '%{0}%'", _Author)
                    End Select
                End If
                If BIBID.Length <> 0 Then
                    StrSQL &= String.Format(" AND binf.bibid In({0})", BIBID)
                End If
                dt = dbexe.GetRows(StrSQL)
                _text = convertlist(dt)
            End If
            If Operators = 1 Then
                Return StrSQL
            End If
            Return _text
        Catch ex As Exception
            Return _text
        End Try
    End Function
    ''' <summary>
    ''' Looks up titles in lib_acqcheckrepeat.titlea with no SQL-side transform. Matches therefore
    ''' depend on titlea already holding titles in the same reduced form produced below. BIBID and
    ''' Operators work as in REPEAT_ISN.
    ''' </summary>
    Private Function REPEAT_NAME(ByRef TITLE As String, Optional ByVal BIBID As String = "", Optional ByVal Operators As Integer = 0) As String
        Dim _text As String = ""
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            Dim _Title As String = TITLE
            Dim options As RegexOptions = RegexOptions.Singleline Or RegexOptions.IgnoreCase
            ' Removes every run of characters outside the Thai block U+0E00–U+0E7F, ASCII letters
            ' and digits, then lowercases, so "The Cat, Vol. 2" becomes "thecatvol2". Apostrophes
            ' are removed too, so no quote doubling is done here.
            _Title = Regex.Replace(Regex.Replace(_Title, "[^\u0E00-\u0E7FA-Za-z0-9]+", String.Empty, options), "\s", "").ToLower

            If _Title.Length <> 0 Then
                StrSQL = "SELECT
                            BIBID
                        FROM
                            lib_acqcheckrepeat
                        WHERE "
                Select Case Operators
                    Case 0
                        StrSQL &= String.Format(" titlea = '{0}'", _Title)
                    Case 1
                        StrSQL &= String.Format(" titlea LIKE '%{0}%'", _Title)
                End Select
                If BIBID.Length <> 0 Then
                    StrSQL &= String.Format(" AND BIBID IN ({0})", BIBID)
                End If
                dt = dbexe.GetRows(StrSQL)
                _text = convertlist(dt)
            End If
            If Operators = 1 Then
                Return StrSQL
            End If
            Return _text
        Catch ex As Exception
            Return _text
        End Try
    End Function
#End Region

#Region "Duplicate ACQ Record"
    ''' <summary>
    ''' Use ONลCache
    ''' </summary>
    ''' <param name="Title">Title Duplicate</param>
    ''' <param name="Author">Author Duplicate</param>
    ''' <param name="ISN">ISBNISSN Duplicate</param>
    ''' <param name="TypeID">TypeID Record</param>
    ''' <returns>ACQRECID list separated by / or ไม่ซ้ำ</returns>
    Function DuplicateACQRecord(ByVal Title As String, ByVal Author As String, ByVal ISN As String, ByVal TypeID As String) As String
        ' Searches lib_acqrecord of the given type, adding a condition only for each non-empty
        ' input. It returns the ACQRECIDs joined by "/" (for example "12/15"), or the fixed Thai
        ' marker string when nothing matches, and sets StateDuplicate to match. When all inputs
        ' are empty it exits with Nothing and leaves StateDuplicate unchanged.
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim dtEdit As New DataTable
        Dim bSWAndOperator As Boolean = False

        Dim ID As String = ""
        Dim Tstate As Boolean = True
        If Title.Length <> 0 Then
            _Title = Replace(Title, " ", "") 'ตัดช่องว่าง
            _Title = _Title.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
            _Title = _Title.ToLower() 'To LowerCase
        End If
        If Author.Length <> 0 Then
            _Author = Author.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
            _Author = _Author.Replace(" ", "")
            _Author = _Author.ToLower() 'To LowerCase
        End If

        If ISN.Length <> 0 Then
            ' The ISN only loses its quotes and is matched exactly against isbnissn, so case and
            ' spaces are significant.
            _ISN = ISN.Replace("'", "")
        End If
        If Title.Length = 0 And Author.Length = 0 And ISN.Length = 0 Then
            Exit Function
        End If
        Try
            StrSQL = "select ACQRECID,TITLE,ISBNISSN,ACQRECCODE from lib_acqrecord Where "

            If Title.Length <> 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("REPLACE(LOWER(title), ' ', '') = '{0}'", _Title)
            End If
            If Author.Length <> 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("REPLACE(LOWER(author), ' ', '') = '{0}'", _Author)
            End If
            If ISN.Length <> 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("isbnissn = '{0}'", _ISN)
            End If

            ' The type filter is always appended, so matches never cross record types.
            StrSQL &= String.Format(" and ACQRECTYPEID = '{0}'", Replace(TypeID, "'", "''"))
            dt = dbexe.GetRows(StrSQL)

        Catch ex As Exception
            Throw
        Finally
            Me._GETError = dbexe.GetError
        End Try
        Dim _T As String = ""
        ' Tstate suppresses the separator before the first ID only.
        If dt.Rows.Count <> 0 Then
            For Each dr As DataRow In dt.Rows
                If Tstate = False Then
                    _T &= "/"
                End If
                _T &= String.Format("{0}", dr("ACQRECID"))
                Tstate = False
            Next
            Me._StateDuplicate = True
        Else
            _T = "ไม่ซ้ำ"
            Me._StateDuplicate = False
        End If
        Return _T
    End Function
    ''' <summary>
    ''' Use ONลDatabase
    ''' </summary>
    ''' <param name="Title">Title Duplicate</param>
    ''' <param name="Author">Author Duplicate</param>
    ''' <param name="ISN">ISBNISSN Duplicate</param>
    ''' <param name="TypeID">TypeID Record</param>
    ''' <param name="ACQID">ACQID Record</param>
    ''' <param name="Duplicate">Methods of checking duplicate</param>
    ''' <returns>ArrayList ACQRECID</returns>
    Function DuplicateACQRecord(ByVal Title As String, ByVal Author As String, ByVal ISN As String, ByVal TypeID As String, ByVal ACQID As Integer, ByVal Duplicate As String, Optional ByVal TypeReturn As String = "") As ArrayList
        ' Like the four-argument overload, but the conditions come from the Duplicate marker
        ' string rather than from which inputs are filled. Only records with ACQRECSTATUSID = 1
        ' match. It returns a list of IDs, or "id|code" strings when TypeReturn is "ACQRECCODE".
        Dim dbexe As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim dtEdit As New DataTable
        Dim bSWAndOperator As Boolean = False

        Dim ID As String = ""
        Dim Tstate As Boolean = True
        Dim lt As New ArrayList
        ' The fields are reset to "" for empty inputs because a marker in Duplicate adds its
        ' condition whatever the input. A marker paired with an empty input therefore compares
        ' that column with an empty string.
        If Title.Length <> 0 Then
            _Title = Replace(Title, " ", "") 'ตัดช่องว่าง
            _Title = _Title.Replace("'", "''") 'แก้ไขให้สามารถบันทึก '
            _Title = _Title.ToLower() 'To LowerCase
        Else
            _Title = ""
        End If
        If Author.Length <> 0 Then
            _Author = Author.Replace(" ", "").Replace("'", "''")
            _Author = _Author.ToLower() 'To LowerCase
        Else
            _Author = ""
        End If

        If ISN.Length <> 0 Then
            _ISN = ISN.Replace("'", "")
        Else
            _ISN = ""
        End If
        If Title.Length = 0 And Author.Length = 0 And ISN.Length = 0 Then
            Return lt
        End If
        Try
            StrSQL = "select ACQRECID,TITLE,ISBNISSN,ACQRECCODE from lib_acqrecord Where "

            ' InStr checks each marker separately: "/Title/ISN/" contains "/Title/" and "/ISN/",
            ' so it adds the title and ISBN conditions but not the author condition.
            If InStr(Duplicate, "/Title/") > 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("REPLACE(LOWER(title), ' ', '') = '{0}'", _Title)
            End If
            If InStr(Duplicate, "/Author/") > 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("REPLACE(LOWER(author), ' ', '') = '{0}'", _Author)
            End If
            If InStr(Duplicate, "/ISN/") > 0 Then
                ' bSWAndOperator
                If bSWAndOperator = True Then
                    StrSQL &= " and "
                Else
                    bSWAndOperator = True
                End If
                StrSQL &= String.Format("isbnissn = '{0}'", _ISN)
            End If

            StrSQL &= String.Format(" and ACQRECTYPEID = '{0}'", Replace(TypeID, "'", "''"))
            If ACQID.ToString.Length <> -1 Then
                ' Leaves the record whose id is ACQID out of its own matches.
                StrSQL &= String.Format(" and acqrecid <> {0}", ACQID)
            End If
            StrSQL &= " AND ACQRECSTATUSID = 1"
            dt = dbexe.GetRows(StrSQL)

        Catch ex As Exception

        Finally
            Me._GETError = dbexe.GetError
        End Try
        Dim _T As String = ""
        ' A failed query leaves the list empty, and the reason is available only through GETError.
        If dt IsNot Nothing Then
            If dt.Rows.Count <> 0 Then
                For Each dr As DataRow In dt.Rows
                    ' With TypeReturn "ACQRECCODE", each entry is ACQRECID and ACQRECCODE joined
                    ' by "|". Otherwise the raw ACQRECID field values are added.
                    If TypeReturn = "ACQRECCODE" Then
                        lt.Add(String.Format("{0}|{1}", dr("ACQRECID"), dr("ACQRECCODE")))
                    Else
                        lt.Add(dr("ACQRECID"))
                    End If
                Next
            End If
        End If

        Return lt
    End Function
#End Region

    ''' <summary>
    ''' Adds one LIB_ACQRECTYPE row. It returns "Success" only when Execute returns without
    ''' throwing; otherwise it returns "" and the detail is left in GETError. Precat goes to
    ''' PRESETLEADER, tb008 to PRESET008, Neccessary to NECESSARYFIELD and Duplicate to
    ''' DUPCHECKFIELD.
    ''' </summary>
    Function InsertTypePolicy(ByVal NameThai As String, ByVal NameEng As String, ByVal Decription As String, ByVal stateckCon As Integer, ByVal stateckPre As Integer, ByVal stateckbudget As Integer,
                              ByVal Precat As String, ByVal tb008 As String, ByVal Neccessary As String, ByVal Duplicate As String) As String
        Dim sql As String = ""
        Dim alert As String = ""
        Dim dbexe As New BelsaVik.Database.DbExecute

        If NameThai.Length <> 0 Then
            NameThai = NameThai.Replace("'", "''")
        End If
        If NameEng.Length <> 0 Then
            NameEng = NameEng.Replace("'", "''")
        End If
        Try
            sql = "INSERT INTO LIB_ACQRECTYPE (RECTYPENAMETHAI, RECTYPENAMEENG, CONTINUEFLAG, PRECATFLAG, PRESETLEADER, PRESET008, NECESSARYFIELD, DUPCHECKFIELD, DESCRIPTION, SLASHBUDGETFLAG) VALUES "
            ' Argument order differs from parameter order: Decription fills DESCRIPTION at {8} and
            ' stateckbudget fills SLASHBUDGETFLAG at {9}. The integer flags are written as quoted
            ' literals.
            sql &= String.Format("('{0}', '{1}', '{2}', '{3}', '{4}', '{5}', '{6}', '{7}', '{8}', '{9}')", NameThai, NameEng, stateckCon, stateckPre, Replace(Precat, "'", "''"), Replace(tb008, "'", "''"), Replace(Neccessary, "'", "''"), Replace(Duplicate, "'", "''"), Replace(Decription, "'", "''"), stateckbudget)
            dbexe.Execute(sql)
            alert = "Success"
        Catch ex As Exception

        Finally
            Me._GETError = dbexe.GetError
        End Try
        Return alert
    End Function
    ''' <summary>
    ''' Rewrites every column of the LIB_ACQRECTYPE row with ACQRECTYPEID = idType, using the same
    ''' field mapping and return convention as InsertTypePolicy.
    ''' </summary>
    Function UpdataTypePolicy(ByVal idType As String, ByVal NameThai As String, ByVal NameEng As String, ByVal Decription As String, ByVal stateckCon As Integer, ByVal stateckPre As Integer, ByVal stateckbudget As Integer,
                              ByVal Precat As String, ByVal tb008 As String, ByVal Neccessary As String, ByVal Duplicate As String) As String
        Dim sql As String = ""
        Dim alert As String = ""
        Dim dbexe As New BelsaVik.Database.DbExecute

        If NameThai.Length <> 0 Then
            NameThai = NameThai.Replace("'", "''")
        End If
        If NameEng.Length <> 0 Then
            NameEng = NameEng.Replace("'", "''")
        End If
        Try
            sql = "UPDATE LIB_ACQRECTYPE SET "
            ' The trailing space after SLASHBUDGETFLAG keeps it separated from the WHERE clause
            ' appended next.
            sql &= String.Format("RECTYPENAMETHAI = '{0}', RECTYPENAMEENG = '{1}', CONTINUEFLAG = '{2}', PRECATFLAG = '{3}', PRESETLEADER = '{4}', PRESET008 = '{5}', NECESSARYFIELD = '{6}', DUPCHECKFIELD = '{7}', DESCRIPTION = '{8}', SLASHBUDGETFLAG = '{9}' ", NameThai, NameEng, stateckCon, stateckPre, Replace(Precat, "'", "''"), Replace(tb008, "'", "''"), Replace(Neccessary, "'", "''"), Replace(Duplicate, "'", "''"), Replace(Decription, "'", "''"), stateckbudget)
            sql &= String.Format("WHERE ACQRECTYPEID = '{0}'", Replace(idType, "'", "''"))
            dbexe.Execute(sql)
            alert = "Success"
        Catch ex As Exception

        Finally
            Me._GETError = dbexe.GetError
        End Try
        Return alert
    End Function
End Class
