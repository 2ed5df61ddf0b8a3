' Checks, repairs and rebuilds MARC bibliographic records held as raw strings. Such a string has a
' 24-character leader, a directory of 12-character entries, fields ended by Chr(30) and the record
' ended by Chr(29). workingProcess runs the pipeline in order. checkMarcStandard tests the
' structure, extractMarc splits the record into a dictionary keyed by tag, the control number is
' read, and checkWarning lists faults that repairMarc can correct. If checkWarning finds any, the
' string is repaired and re-extracted before checkMarcFormat applies the strict rules. Every
' rewrite goes through regenMarc, which recomputes the directory, record length and base address;
' several checks read country, language, tag, indicator and subfield rows from
' BelsaVik.InitialLoadData.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BelsaVik

''' <summary>
''' The check and repair methods work only on their arguments and locals. One instance can therefore
''' process records one after another without being reset.
''' </summary>
Public Class indexanalyze

    Public Event workProgressCompleted(ByVal srcName As String, ByVal amount As Integer)
    Private dtMarc As DataTable
    Private dtExist As DataTable
    Private errmsg As String = ""
    Dim srcFile As String = ""
    Dim ctrlTag As String = ""
    Private resultFile As String

    Public ReadOnly Property getResultFile As String
        Get
            Return resultFile
        End Get
    End Property


    Public Sub startWorking()
        Dim destFile As String = ""
        Dim desc As String = ""
    End Sub

    ''' <summary>
    ''' Returns True only when the record passes the structure check, extracts without error and
    ''' then has no format errors. Because marc is ByRef, the caller gets the repaired text whenever
    ''' checkWarning found something. errors holds the messages of the step that stopped the run.
    ''' bibid comes from the first occurrence of ctrlTag and is read before any repair.
    ''' </summary>
    Public Function workingProcess(ByVal ctrlTag As String, ByRef marc As String, ByRef errors As List(Of String), ByVal isOneTag As Boolean, Optional ByRef bibid As String = "", Optional ByRef repeatbib As String = "") As Boolean
        errors = New List(Of String)
        ' Structural faults end the run before extractMarc, which pairs directory entries with
        ' fields by position. With unequal counts that pairing would otherwise file data under the
        ' wrong tags.
        checkMarcStandard(marc, errors)
        If errors.Count > 0 Then Return False

        '### Check Marc record contant ###
        Dim marcDict As Dictionary(Of String, List(Of String)) = extractMarc(marc, errors)
        If errors.Count > 0 Then Return False

        '### Check extrac Bibid ###
        If marcDict.ContainsKey(ctrlTag) Then
            ' Only the first occurrence of the control tag is read. When ctrlTag is a control
            ' field ("009" or below as strings), its whole value becomes bibid with no further
            ' cleaning.
            bibid = marcDict(ctrlTag)(0)
            ' Tags compare as strings, so "010" and above are data fields whose first two
            ' characters are indicators, followed by delimited subfields.
            If ctrlTag > "009" Then
                bibid = bibid.Substring(2).Trim       ' ###### ตัดตำแหน่ง 2 ตัวแรกออก ######
                ' Example: "  " & Chr(31) & "a12-34 " & Chr(31) & "bx" first loses its indicators.
                ' The lazy match then stops at the next delimiter, giving Chr(31) & "a12-34 " &
                ' Chr(31). Trimming the delimiters and the code letter leaves "12-34 ", and
                ' removing punctuation and spaces gives "1234". With no $a, the match is empty and
                ' bibid stays "".
                bibid = Regex.Match(bibid, "\x1F(a.*?)(\x1F|$)").ToString ' ######  ดึงเฉพาะข้อมูลย่อย a ######
                If bibid <> "" Then bibid = bibid.Trim(Chr(31)).Substring(1)
                bibid = Regex.Replace(bibid, "[\p{P}\p{S}\s]", "")              ' ###### ตัดเครื่องหมายวรรคตอนและอักขระที่ไม่ใช่อักษร ตัวเลขออก ######
            End If
        End If

        '### Check Warning and last repair marc ###
        checkWarning(marcDict, errors)
        ' Warnings are not failures here; they only decide that repairMarc runs. repairMarc starts
        ' a new list and reports only its own extraction errors, so after a successful repair the
        ' warning messages are gone and the run continues.
        If errors.Count > 0 Then
            marc = repairMarc(marc, errors)
            If errors.Count > 0 Then Return False

            ' The dictionary is rebuilt from the repaired string. Without this, checkMarcFormat
            ' would still test the fields as they were before repair.
            marcDict = extractMarc(marc, errors)
        End If

        '### Check Marc Format ###
        checkMarcFormat(ctrlTag, marcDict, errors)
        If errors.Count > 0 Then Return False

        Return errors.Count = 0
    End Function

    ''' <summary>
    ''' Rewrites a record into the forms checkWarning accepts: corrected leader and 008 positions,
    ''' control fields without subfields, and data fields with valid indicators, a leading $a and no
    ''' empty subfields. Values that become empty are dropped, and tags left with no values are
    ''' removed. The record is always rebuilt by regenMarc. If extraction fails, the input string is
    ''' returned unchanged with the extraction errors.
    ''' </summary>
    Public Function repairMarc(ByVal marc As String, ByRef errors As List(Of String)) As String
        ' re removes punctuation, symbols and whitespace to test whether text has real content.
        ' noArt matches a leading English article and is applied only after ToLower. ig lists Thai
        ' marks stripped before searching 260 $c for a year.
        Dim re As String = "[\p{P}\p{S}\s]"
        Dim noArt As String = "^((a\s)|(an\s)|(the\s))"
        Dim ig As String = "[่้๊๋์]"
        ' isEng is never changed. It only serves as the True value against which the Thai-letter
        ' test is matched in the language repair.
        Dim isEng As Boolean = True
        errors = New List(Of String)

        '### Extract Marc to Dictionary ###
        Dim marcDict As Dictionary(Of String, List(Of String)) = extractMarc(marc, errors)
        If errors.Count > 0 Then Return marc

        ' bibLevel and typeRec are overwritten for every data field with its first and second
        ' indicator characters. They are then written back in front of the rebuilt body.
        Dim bibLevel As String = ""
        Dim typeRec As String = ""

        '### Start repair each fields and subfields ###
        For keyIndex As Integer = marcDict.ToArray.Length - 1 To 0 Step -1
            ' ToArray takes a fresh snapshot on every pass, so a key removed at the end of an
            ' earlier pass is no longer in it.
            Dim keyPair As KeyValuePair(Of String, List(Of String)) = marcDict.ToArray(keyIndex)
            ' Occurrences are also visited backwards, so RemoveAt on an emptied value leaves the
            ' indexes of earlier occurrences valid.
            For i As Integer = keyPair.Value.Count - 1 To 0 Step -1
                Dim fieldValue As String = keyPair.Value(i)
                Select Case keyPair.Key
                    Case "leader"
                        '-ตรวจสอบ Leader
                        Dim lstChkTag() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", "[\s#a]", "[\s#a]", "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[#1234578uz]", "[#aciu]", "[#abc]", "4", "5", "0", "0"}
                        ' Each Char is tested as a one-character string. A leader shorter than 24
                        ' characters is only repaired at the positions it has.
                        Dim chars() As Char = fieldValue.ToCharArray
                        For index As Integer = 0 To chars.Length - 1
                            ' Positions 10 and 11 are forced to "2", and 20 to 23 to "4500". These
                            ' are the fixed MARC 21 values for indicator count, subfield code
                            ' length and the directory entry map. Status, type, encoding level,
                            ' cataloguing form and multipart level get "n", "a", "u", "a" and "#".
                            Select Case index
                                Case 5
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "n"
                                Case 6
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "a"
                                Case 10
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "2"
                                Case 11
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "2"
                                Case 17
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "u"
                                Case 18
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "a"
                                Case 19
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "#"
                                Case 20
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "4"
                                Case 21
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "5"
                                Case 22, 23
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then chars(index) = "0"
                            End Select
                        Next
                        ' Joining the Char array with an empty separator puts the characters back
                        ' in order, so the leader keeps its length.
                        fieldValue = String.Join("", chars)
                    Case "008"
                        '- ตรวจสอบ MARC Tag 008
                        If (fieldValue.Length <> 40) Then
                            ' Pads with spaces or cuts to exactly 40 characters. For example, a
                            ' 35-character value gains five spaces and a 42-character value loses
                            ' its last two.
                            fieldValue = (fieldValue & New String(" ", 40)).Substring(0, 40)
                        End If
                        '-ลบข้อมูลย่อย ออก
                        If fieldValue.IndexOf(Chr(31)) > -1 Then
                            ' Each delimiter is removed together with the character after it, its
                            ' code letter. This happens after padding, so the value can end up
                            ' shorter than 40, which is why the later position repairs test the
                            ' length first.
                            fieldValue = Regex.Replace(fieldValue, "\x1F.?", "")
                        End If

                        '- ตรวจสอบตำแหน่งที่ 00 - 05 
                        If fieldValue.Length >= 6 Then
                            ' Trim removes only outer whitespace. So a date that begins or ends
                            ' with a blank, such as six spaces, is replaced by the server date in
                            ' yyMMdd form, while a blank in the middle passes.
                            If fieldValue.Substring(0, 6).Trim.Length <> 6 Then
                                fieldValue = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False) & fieldValue.Substring(6)
                            End If
                        End If

                        '- ตรวจสอบตำแหน่งที่ 07 - 10 (ปีทีพิมพ์) ต้องเป็นตัวเลขหรือ #u 
                        If Not Regex.IsMatch(fieldValue.Substring(7, 4), "[0-9\-\+\|\#u]{4}") Then
                            ' dfDate covers positions 6 to 10: a date-type letter followed by four
                            ' year characters. The fallback "nuuuu" leaves both type and year
                            ' unknown when 260 gives no usable year.
                            Dim dfDate As String = "nuuuu"
                            If marcDict.ContainsKey("260") Then
                                ' Only the first 260 value that has a $c is used. Exit For follows
                                ' whether or not a year was found in it, so later 260 fields are
                                ' never consulted.
                                For Each ck260 As String In marcDict("260")
                                    ck260 = ck260.Substring(2).Trim
                                    ' The pattern takes $c up to the next control character, and
                                    ' the following delimiter counts as one. So only the $c text
                                    ' is kept, with its delimiter and code still in front.
                                    ck260 = Regex.Match(ck260, "\x1F[c][^\p{C}]+").ToString
                                    If ck260 <> "" Then
                                        ' Drops the delimiter and the letter c.
                                        ck260 = ck260.Substring(2)

                                        ck260 = Regex.Replace(ck260.ToLower, noArt, "")             ' ###### ตัดพวก Article ของภาษาอังกฤษออก ######
                                        ck260 = Regex.Replace(ck260.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                                        ' Every alternative begins with two digits, so in effect
                                        ' the text must contain two consecutive digits anywhere.
                                        ' Example: "1998." gives the digit run "1998" and dfDate
                                        ' "s1998". "19--?" gives "19", padded to "19uu", so
                                        ' "s19uu". A run longer than four digits keeps only its
                                        ' first four.
                                        If Regex.IsMatch(ck260, "(\d{4})|(\d{3}.{0,1})|(\d{2}.{0,2})") Then
                                            ck260 = Regex.Match(ck260, "\d+").ToString
                                            dfDate = "s" & (ck260 & "uuuu").Substring(0, 4)
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                            ' Replaces positions 6 to 10 together, so the date-type letter at
                            ' position 6 is overwritten along with the year.
                            fieldValue = fieldValue.Substring(0, 6) & dfDate & fieldValue.Substring(11)
                        End If

                        '- ตรวจสอบตำแหน่งที่ 15 - 17 รหัสประเทศ
                        If fieldValue.Length >= 18 Then
                            ' A blank inside the country code becomes "#" before the
                            ' case-insensitive lookup in the country table. This is the same form
                            ' checkWarning compares against.
                            Dim ckCT As String = fieldValue.Substring(15, 3).Replace("'", "''").Replace(" ", "#")
                            If InitialLoadData.dsCat.Country.Any(Function(o) (o.CountryCode.ToLower = ckCT.ToLower)) Then
                                ' A known code keeps its original three characters but lowercased,
                                ' so a blank stays a blank in the stored value.
                                fieldValue = fieldValue.Substring(0, 15) & fieldValue.Substring(15, 3).ToLower & fieldValue.Substring(18)
                            Else
                                ' Unknown codes are mapped in only two cases: "tha" in any case
                                ' becomes "th ", and "us" followed by a blank or "a" becomes
                                ' "xxu". Any other unknown code is left as it is.
                                Select Case True
                                    Case Regex.IsMatch(ckCT, "(tha)", RegexOptions.IgnoreCase) ' ประเทศไทย
                                        fieldValue = fieldValue.Substring(0, 15) & "th " & fieldValue.Substring(18)
                                    Case Regex.IsMatch(ckCT, "((us\s)|(us#)|(usa))", RegexOptions.IgnoreCase)
                                        fieldValue = fieldValue.Substring(0, 15) & "xxu" & fieldValue.Substring(18)
                                End Select
                            End If
                        End If
                        ' ##### ตรวจสอบภาษา #####
                        If fieldValue.Length >= 38 Then
                            ' Positions 35 to 37 are looked up in the language table in the same
                            ' way. A known code is only lowercased.
                            Dim ckLang As String = fieldValue.Substring(35, 3).Replace("'", "''").Replace(" ", "#")
                            If BelsaVik.InitialLoadData.dsCat.Language.Any(Function(o) (o.LangCode.ToLower = ckLang.ToLower)) Then
                                fieldValue = fieldValue.Substring(0, 35) & fieldValue.Substring(35, 3).ToLower & fieldValue.Substring(38)
                            Else
                                ' titleText is the 245 $a text up to the next control character.
                                ' It stays "" when 245 or its $a is missing.
                                Dim titleText As String = ""
                                If marcDict.ContainsKey("245") Then
                                    titleText = marcDict("245")(0).Substring(2).Trim
                                    titleText = Regex.Match(titleText, "\x1F[a][^\p{C}]+").ToString
                                    If titleText <> "" Then
                                        titleText = titleText.Substring(2)
                                    End If
                                End If
                                ' Matches the Thai-consonant test against isEng, which is True. A
                                ' title containing any letter from ก to ฮ gets "tha"; anything
                                ' else, including an empty title, gets "eng".
                                Select Case Regex.IsMatch(titleText, "[ก-ฮ]")
                                    Case isEng
                                        fieldValue = fieldValue.Substring(0, 35) & "tha" & fieldValue.Substring(38)
                                    Case Else
                                        fieldValue = fieldValue.Substring(0, 35) & "eng" & fieldValue.Substring(38)
                                End Select
                            End If
                        End If
                        '- ตรวจสอบตำแหน่งที่ 39 
                        If fieldValue.Length >= 40 Then
                            If Not Regex.IsMatch(fieldValue.Substring(39, 1), "[#cdu\|]") Then
                                Dim pubValue As String = fieldValue.Substring(39, 1)
                                ' A character outside # c d u | at position 39 is replaced: a
                                ' blank becomes "#" and any other character becomes "d". The value
                                ' is rebuilt as its first 39 characters plus that one.
                                Select Case pubValue
                                    Case " "
                                        fieldValue = fieldValue.Substring(0, 39) & "#"
                                    Case Else
                                        fieldValue = fieldValue.Substring(0, 39) & "d"
                                End Select
                            End If
                        End If
                    ' Tags at or below "009" as strings that were not matched above, meaning the
                    ' control fields other than 008. They only lose subfield delimiters and the
                    ' code after each one.
                    Case Is <= "009"
                        '-ลบข้อมูลย่อย ออก
                        If fieldValue.IndexOf(Chr(31)) > -1 Then
                            fieldValue = Regex.Replace(fieldValue, "\x1F.?", "")
                        End If
                    Case Else
                        ' Under five characters there is no room for two indicators plus a
                        ' delimiter, a code and one character of content, so the value is dropped.
                        If fieldValue.Length < 5 Then
                            fieldValue = ""
                        Else
                            '- อ่านค่าตำแหน่งที่ 1 และ2
                            bibLevel = fieldValue.Substring(0, 1)
                            typeRec = fieldValue.Substring(1, 1)
                            '- ลบข้อมูลตำแหน่งที่ 1 และ 2
                            fieldValue = fieldValue.Substring(2)
                            '- เพิ่ม Subfield $a หากไม่มี
                            If Not fieldValue.StartsWith(Chr(31)) Then
                                ' A body that does not start with a delimiter is treated as $a
                                ' content. For example, "10Title" becomes indicators "10" and body
                                ' Chr(31) & "aTitle".
                                fieldValue = Chr(31) & "a" & fieldValue
                            End If
                            '- ตรวจสอบตำแหน่งที่ 1 และ 2 กรณี tag 020 250 260
                            Select Case keyPair.Key
                                Case "020", "250", "260"
                                    ' For 020, 250 and 260, an indicator outside the allowed set
                                    ' becomes "#". The first indicator may also be "2" or "3"; the
                                    ' second may only be blank or "#".
                                    If Not Regex.IsMatch(bibLevel, "[\s#23]") Then
                                        bibLevel = "#"
                                    End If
                                    If Not Regex.IsMatch(typeRec, "[\s#]") Then
                                        typeRec = "#"
                                    End If
                            End Select

                            '- ตรวจสอบ และตัด Subfields ว่างออก เพิ่ม | หลังข้อมูลย่อย 
                            fieldValue = fieldValue.Trim(Chr(31))
                            ' The outer delimiters were trimmed, so the split yields no leading
                            ' empty piece, and each piece starts with its subfield code.
                            Dim lst As List(Of String) = fieldValue.Split(Chr(31)).ToList
                            For j As Integer = lst.Count - 1 To 0 Step -1
                                ' Only a piece starting with a blank is trimmed. A piece whose
                                ' code is a blank therefore loses it, and its next character
                                ' becomes the code.
                                If lst(j).StartsWith(" ") Then lst(j) = lst(j).Trim
                                ' The code letter counts toward the length. A piece is dropped
                                ' when at most one character remains after removing punctuation,
                                ' symbols and whitespace: "", "a" and "a." go, while "ab" stays.
                                If Regex.Replace(lst(j), re, "").Trim.Length <= 1 Then
                                    lst.RemoveAt(j)
                                Else
                                    '-- ลบเครื่องหมาย - ${a ISBN ออก
                                    If keyPair.Key = "020" Then
                                        If lst(j).StartsWith("a") Then
                                            If lst(j).Substring(1).Contains("-") Then
                                                ' Every hyphen in an ISBN $a piece is removed. For
                                                ' example, "a974-02-1234-5" becomes "a9740212345",
                                                ' the form checkMarcFormat expects.
                                                lst(j) = lst(j).Replace("-", "")
                                            End If
                                        End If
                                    End If
                                    '-- เพิ่ม "-" ไว้ตำแหน่งที่ 6 ของ ${a ISSN 
                                    If keyPair.Key = "022" Then
                                        If lst(j).StartsWith("a") Then
                                            If lst(j).Length >= 6 Then
                                                ' Index 5 counts the code letter, so the hyphen
                                                ' lands after the fourth ISSN character. For
                                                ' example, "a12345678" becomes "a1234-5678", and a
                                                ' piece already hyphenated there is left alone.
                                                If lst(j).Substring(5, 1) <> "-" Then
                                                    lst(j) = lst(j).Substring(0, 5) & "-" & lst(j).Substring(5)
                                                End If
                                            End If
                                        End If
                                    End If

                                End If
                            Next
                            '- ลบ List ที่ว่าง
                            If lst.Count > 0 Then
                                ' The pieces are rejoined with a blank before every delimiter
                                ' after the first. For example, indicators "10" with pieces
                                ' "aTitle" and "bSub" give "10" & Chr(31) & "aTitle " & Chr(31) &
                                ' "bSub". The ISBN and ISSN patterns in checkMarcFormat are
                                ' anchored at the start, so that blank does not affect them.
                                fieldValue = bibLevel & typeRec & Chr(31) & String.Join(" " & Chr(31), lst)
                            Else
                                fieldValue = ""
                            End If
                        End If
                End Select
                ' An empty result removes this occurrence rather than writing an empty value.
                If fieldValue = "" Then
                    keyPair.Value.RemoveAt(i)
                    Continue For
                Else
                    keyPair.Value(i) = fieldValue
                End If

            Next
            ' A tag with no occurrences left is removed from the dictionary, so no directory entry
            ' is built for it.
            If keyPair.Value.Count = 0 Then
                marcDict.Remove(keyPair.Key)
            End If
        Next

        '### Regenerate Marc ###
        Return regenMarc(marcDict)
    End Function

    ''' <summary>
    ''' กำหนดเลข bibid ลงในเขตข้อมูล 001
    ''' </summary>
    ''' <param name="bibid"></param>
    ''' <param name="marc"></param>
    ''' <returns></returns>
    Public Function addCtrlTag(ByVal bibid As String, ByVal marc As String) As String
        '-Extract Marc
        Dim err As New List(Of String)
        ' Extraction errors go into a local list that is never read. The dictionary goes to
        ' regenMarc whatever extractMarc managed to build.
        Dim marcDict As Dictionary(Of String, List(Of String)) = extractMarc(marc, err)

        If marcDict.ContainsKey("001") Then
            marcDict.Remove("001")
        End If
        ' Every existing 001 value is replaced by the single bibid. Where 001 lands in the output
        ' comes from regenMarc's sort by tag, not from the order of Add.
        marcDict.Add("001", New List(Of String))
        marcDict("001").Add(bibid)

        'สร้าง marc ขึ้นมาใหม่
        Return regenMarc(marcDict)
    End Function

    ''' <summary>
    ''' Reads characters until delim or the end of the stream and returns them with delim included.
    ''' Carriage returns and line feeds are dropped wherever they appear, so a record broken over
    ''' lines is read back as one string. Read returns a character code, which ChrW turns back into
    ''' a Char.
    ''' </summary>
    Private Function readUntil(ByVal sr As StreamReader, ByVal delim As Char) As String
        Dim index As Integer
        Dim result As New StringBuilder
        Dim tmpChar As Char = ""
        Do Until sr.EndOfStream
            index = sr.Read()
            tmpChar = ChrW(index)
            Select Case tmpChar
                Case delim
                    result.Append(tmpChar)
                    Exit Do
                Case ChrW(13), ChrW(10)
                Case Else
                    result.Append(tmpChar)
            End Select
        Loop
        Return result.ToString
    End Function

    ''' <summary>
    ''' Splits a record into a dictionary keyed by tag. "leader" holds the 24-character leader, and
    ''' each tag holds its field values in directory order, with indicators and delimiters kept.
    ''' Entries and fields are paired by their position; the length and start numbers in the
    ''' directory are not used. An exception, such as a record under 24 characters or one with no
    ''' field terminator, puts its message in err, and whatever was built so far is returned.
    ''' </summary>
    Public Function extractMarc(ByVal marc As String, ByRef err As List(Of String)) As Dictionary(Of String, List(Of String))
        Dim rsMatch As MatchCollection = Nothing
        Dim lstFields() As String = {}
        Dim fieldName As String = ""
        err = New List(Of String)
        Dim result As New Dictionary(Of String, List(Of String))
        Try
            '- Extract leader 
            Dim marcLeader As String = marc.Substring(0, 24)

            '- Extract Directory
            marc = marc.Remove(0, 24)
            ' The directory runs from the end of the leader to the first field terminator.
            Dim marcDirectory As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            ' Every record terminator is removed from the data part, so it never ends up inside a
            ' field value.
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")

            '- แยก field directory เป็น list
            rsMatch = Regex.Matches(marcDirectory, ".{12}")

            '- แยก field เป็น list
            lstFields = marc.Trim(Chr(30)).Split(Chr(30))
            ' ln is the larger of the entry count and the field count, so neither kind of surplus
            ' is lost. Fields with no entry are filed under "999", and entries with no field get
            ' three blanks. Example: 3 entries and 4 fields give ln = 4, and the fourth field goes
            ' to "999".
            Dim ln As Integer = rsMatch.Count
            If ln < lstFields.Length Then ln = lstFields.Length

            result.Add("leader", New List(Of String))
            result("leader").Add(marcLeader)

            '- Extract marc
            For index As Integer = 0 To ln - 1
                If index < rsMatch.Count Then
                    ' The tag is the first three characters of each 12-character entry.
                    fieldName = rsMatch(index).Value.Substring(0, 3)
                Else
                    fieldName = "999"
                End If
                ' Repeated tags collect in one list in directory order. "999" can therefore mix a
                ' real 999 field with surplus fields.
                If Not result.ContainsKey(fieldName) Then result.Add(fieldName, New List(Of String))
                If index < lstFields.Length Then
                    result(fieldName).Add(lstFields(index))
                Else
                    result(fieldName).Add("   ")
                End If
            Next
        Catch ex As Exception
            If Not err.Contains(ex.Message) Then err.Add(ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds normalised comparison keys from a parsed record: "title" from 245 $a and $b, "author"
    ''' from 100, 110, 111 or 130, and "edition" and "publication" from 773 $g and $t. Each part is
    ''' lowercased and loses Thai tone marks and all punctuation, symbols and whitespace; title and
    ''' 773 parts also lose a leading English article. Only the first value of each tag and the
    ''' first match of each subfield are used. An exception stores its message in err, and the keys
    ''' built so far are returned.
    ''' </summary>
    Private Function getElement(ByVal ctrlTag As String, ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef err As String) As Dictionary(Of String, List(Of String))
        Dim result As New Dictionary(Of String, List(Of String))
        Dim re As String = "[\p{P}\p{S}\s]"
        Dim noArt As String = "^((a\s)|(an\s)|(the\s))"
        Dim ig As String = "[่้๊๋์]"

        Try
            Dim marcValue As String
            Dim titleA As String
            Dim titleB As String
            Dim authorA As String
            Dim authorB As String

            If marcDict.ContainsKey("245") Then
                result.Add("title", New List(Of String))

                '- title
                marcValue = marcDict("245")(0)
                marcValue = marcValue.Substring(2).Trim       ' ###### ตัดตำแหน่ง 2 ตัวแรกออก ######
                titleA = Regex.Match(marcValue, "\x1F(a.*?)(\x1F|$)").ToString       ' ######  ดึงเฉพาะข้อมูลย่อย a ######
                If titleA = "" Then
                    titleA = "-"
                Else
                    titleA = titleA.Trim(Chr(31)).Substring(1)              ' ###### ตัดเครื่องหมาย $a ออก ######
                    ' Example: $a "The Art of War :" is lowercased, loses "the " and then all
                    ' punctuation and spaces, leaving "artofwar".
                    titleA = Regex.Replace(titleA.ToLower, noArt, "")             ' ###### ตัดพวก Article ของภาษาอังกฤษออก ######
                    titleA = Regex.Replace(titleA.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                    titleA = Regex.Replace(titleA.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######

                End If

                titleB = Regex.Match(marcValue, "\x1F(b.*?)(\x1F|$)").ToString
                If titleB = "" Then
                    titleB = "-"
                Else
                    titleB = titleB.Trim(Chr(31)).Substring(1)
                    titleB = Regex.Replace(titleB.ToLower, noArt, "")
                    titleB = Regex.Replace(titleB.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                    titleB = Regex.Replace(titleB.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######

                End If
                ' The parts are joined with no separator, and a missing part is "-". So a title
                ' with no $b gives, for example, "artofwar-".
                result("title").Add(titleA & titleB)
            End If

            '- author
            Dim lstTag() As String = {"100", "110", "111", "130"}
            For Each tagName As String In lstTag
                If marcDict.ContainsKey(tagName) Then
                    result.Add("author", New List(Of String))

                    marcValue = marcDict(tagName)(0)
                    marcValue = marcValue.Substring(2).Trim       ' ###### ตัดตำแหน่ง 2 ตัวแรกออก ######
                    ' Each main-entry tag uses its own subfields: 100 uses $a and $c, 110 uses $a
                    ' and $b, 111 uses $a, $n, $d and $c, and 130 uses only $a. Articles are not
                    ' removed from author parts.
                    If tagName = "100" Then
                        authorA = Regex.Match(marcValue, "\x1F(a.*?)(\x1F|$)").ToString

                        If authorA = "" Then
                            authorA = "-"
                        Else
                            authorA = authorA.Trim(Chr(31)).Substring(1)
                            authorA = Regex.Replace(authorA.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                            authorA = Regex.Replace(authorA.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If

                        authorB = Regex.Match(marcValue, "\x1F(c.*?)(\x1F|$)").ToString
                        If authorB = "" Then
                            authorB = "-"
                        Else
                            authorB = Regex.Replace(authorB.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            authorB = Regex.Replace(authorB.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If
                        ' A personal name with no $c therefore ends in "-". For example, "Smith,
                        ' John," with no $c gives "smithjohn-".
                        result("author").Add(authorA & authorB)
                    ElseIf tagName = "110" Then
                        authorA = Regex.Match(marcValue, "\x1F(a.*?)(\x1F|$)").ToString
                        If authorA = "" Then
                            authorA = "-"
                        Else
                            authorA = Regex.Replace(authorA.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            authorA = Regex.Replace(authorA.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If

                        authorB = Regex.Match(marcValue, "\x1F(b.*?)(\x1F|$)").ToString
                        If authorB = "" Then
                            authorB = "-"
                        Else
                            authorB = Regex.Replace(authorB.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            authorB = Regex.Replace(authorB.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If
                        result("author").Add(authorA & authorB)

                    ElseIf tagName = "111" Then
                        Dim titleProper As String = Regex.Match(marcValue, "\x1F(a.*?)(\x1F|$)").ToString
                        Dim titleNum As String = Regex.Match(marcValue, "\x1F(n.*?)(\x1F|$)").ToString
                        Dim titleSub1 As String = Regex.Match(marcValue, "\x1F(d.*?)(\x1F|$)").ToString
                        Dim titleSub2 As String = Regex.Match(marcValue, "\x1F(c.*?)(\x1F|$)").ToString

                        If titleProper = "" Then
                            titleProper = "-"
                        Else
                            titleProper = Regex.Replace(titleProper.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            titleProper = Regex.Replace(titleProper.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If
                        If titleNum = "" Then
                            titleNum = "-"
                        Else
                            titleNum = Regex.Replace(titleNum.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            titleNum = Regex.Replace(titleNum.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If
                        If titleSub1 = "" Then
                            titleSub1 = "-"
                        Else
                            titleSub1 = Regex.Replace(titleSub1.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            titleSub1 = Regex.Replace(titleSub1.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If
                        If titleSub2 = "" Then
                            titleSub2 = "-"
                        Else
                            titleSub2 = Regex.Replace(titleSub2.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                            titleSub2 = Regex.Replace(titleSub2.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        End If

                        ' The meeting-name parts are joined in the order a, n, d, c, with "-" for
                        ' each missing one.
                        result("author").Add(titleProper & titleNum & titleSub1 & titleSub2)

                    ElseIf tagName = "130" Then
                        Dim titleTitle As String = Regex.Match(marcValue, "\x1F(a.*?)(\x1F|$)").ToString
                        titleTitle = Regex.Replace(titleTitle.Trim(Chr(31)).Substring(1).ToLower, ig, "")
                        titleTitle = Regex.Replace(titleTitle.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                        result("author").Add(titleTitle)

                    End If
                End If
            Next
            '- edition
            If marcDict.ContainsKey("773") Then
                ' The edition list is created whenever 773 exists but stays empty when 773 has no
                ' $g. The publication list behaves the same way with $t.
                result.Add("edition", New List(Of String))

                marcValue = marcDict("773")(0)
                marcValue = marcValue.Substring(2).Trim       ' ###### ตัดตำแหน่ง 2 ตัวแรกออก ######
                marcValue = Regex.Match(marcValue, "\x1F(g.*?)(\x1F|$)").ToString       ' ######  ดึงเฉพาะข้อมูลย่อย g ######

                If marcValue <> "" Then
                    marcValue = marcValue.Trim(Chr(31)).Substring(1)              ' ###### ตัดเครื่องหมาย $g ออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, noArt, "")             ' ###### ตัดพวก Article ของภาษาอังกฤษออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                    result("edition").Add(marcValue)
                End If
            End If

            '- publication
            If marcDict.ContainsKey("773") Then
                result.Add("publication", New List(Of String))
                marcValue = marcDict("773")(0)
                marcValue = marcValue.Substring(2).Trim       ' ###### ตัดตำแหน่ง 2 ตัวแรกออก ######
                marcValue = Regex.Match(marcValue, "\x1F(t.*?)(\x1F|$)").ToString       ' ######  ดึงเฉพาะข้อมูลย่อย t ######

                If marcValue <> "" Then
                    marcValue = marcValue.Trim(Chr(31)).Substring(1)              ' ###### ตัดเครื่องหมาย $t ออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, noArt, "")             ' ###### ตัดพวก Article ของภาษาอังกฤษออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, ig, "")                ' ###### ตัดวรรณยุกต์ไทยออก ######
                    marcValue = Regex.Replace(marcValue.ToLower, re, "")                          ' ###### ตัดช่องว่างและเครื่องหมายวรรคตอนออก ######
                    result("publication").Add(marcValue)
                End If
            End If

        Catch ex As Exception
            err = ex.Message
        End Try

        Return result
    End Function

    '''<summary>
    ''' สร้าง marc ขึ้นมาใหม่จาก Dictionary
    ''' </summary>
    ''' <param name="marcDict">Dictionary</param>
    ''' <returns>Marc ที่มีการสร้างขึ้นใหม่ (String)</returns>
    ''' <remarks></remarks>
    Public Function regenMarc(ByVal marcDict As Dictionary(Of String, List(Of String))) As String
        Dim subString As String = ""
        ' A "leader" entry is required. Only its positions 5 to 11 and 17 onward survive, because
        ' the record length and base address are recomputed.
        Dim leader As String = marcDict("leader")(0)
        Dim marcResult As New StringBuilder
        Dim marcField As New StringBuilder
        Dim directory As New StringBuilder
        Dim lenPre As Integer = 0
        ' Tags are written in string order whatever order the dictionary holds. This is what lets
        ' repairMarc and addCtrlTag remove and add keys freely.
        For Each Akey As KeyValuePair(Of String, List(Of String)) In marcDict.OrderBy(Function(dict) dict.Key)
            If Akey.Key <> "leader" Then
                For Each field As String In Akey.Value
                    ' Blank values are skipped and get no directory entry. This includes the
                    ' three-blank values extractMarc makes for entries without data.
                    If field.Trim.Length = 0 Then Continue For
                    If Akey.Key > "009" Then
                        marcField.Append(field.Substring(0, 2))
                        ' Data fields keep their two indicator characters untouched. The body
                        ' loses null characters and outer whitespace before it is written.
                        subString = field.Substring(2).Replace(vbNullChar, "").Trim
                    Else
                        subString = field
                    End If
                    marcField.Append(subString)
                    marcField.Append(Chr(30))
                    Dim ln As Integer = marcField.ToString.Length
                    ' Each entry is the tag, a four-digit length that includes the terminator, and
                    ' a five-digit start offset within the data area. Example: a first field 001
                    ' "123" is written as "123" & Chr(30), with length 4 and entry "001000400000";
                    ' the next field then starts at 4.
                    directory.Append(Akey.Key & Format(ln - lenPre, "0000") & Format(lenPre, "00000"))

                    lenPre = ln
                Next
            End If
        Next

        ' ####### สร้าง Header ใหม่ #######
        directory.Append(Chr(30))
        ' The base address counts the leader, the whole directory and the directory terminator
        ' appended just before.
        Dim BaseAddress As Integer = 24 + directory.Length
        ' The record length adds the record terminator written last. Continuing the one-field
        ' example: the directory is 12 + 1 = 13, the base is 37 and the record length is 37 + 4 +
        ' 1 = 42.
        Dim rcLen As Integer = BaseAddress + lenPre + 1
        ' Leader positions 0 to 4 become the record length and 12 to 16 the base address.
        ' Positions 5 to 11 and 17 onward are copied.
        leader = Format(rcLen, "00000") & leader.Substring(5, 7) & Format(BaseAddress, "00000") & leader.Substring(17)
        marcResult.Append(leader)
        marcResult.Append(directory.ToString)
        marcResult.Append(marcField.ToString)
        marcResult.Append(Chr(29))
        Return marcResult.ToString
    End Function

    '''<summary>
    ''' ตรวจสอบ MARC Standard
    ''' </summary>
    ''' <param name="marc">Marc Record ที่ต้องการตรวจสอบ</param>
    ''' <param name="errors">Errors ข้อความแจ้งเตือน</param>
    ''' <remarks></remarks>
    Private Sub checkMarcStandard(ByVal marc As String, ByRef errors As List(Of String))
        ' Stops at the first rule that fails. An exception, such as a record under 24 characters,
        ' no field terminator or a non-numeric base address, adds its own message instead.
        Try
            Dim fullMarc As String = marc
            '- Get header, directory, data Field
            errors = New List(Of String)

            '- Extract MarcHeader
            Dim marcLeader As String = marc.Substring(0, 24)

            '- Extract Directory
            marc = marc.Remove(0, 24)
            ' The directory is cut exactly as extractMarc cuts it, so both methods agree on where
            ' the data begins.
            Dim marcDirectory As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")

            '- ตรวจสอบ Directory
            If marcDirectory.Length Mod 12 <> 0 Then
                ' Each entry is 12 characters: a 3-character tag, a 4-digit length and a 5-digit
                ' start.
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "Directory ความยาวไม่ถูกต้อง"))
                Exit Sub
            End If

            '- แยก field directory เป็น list
            Dim rtnMatch As MatchCollection = Regex.Matches(marcDirectory, ".{12}")
            Dim marcField() As String = marc.Trim(Chr(30)).Split(Chr(30))

            '- เทียบจำนวน Directory กับ จำนวน Data Field
            If rtnMatch.Count <> marcField.Length Then
                ' Example: a 24-character directory holds 2 entries. Data "a" & Chr(30) & "b" &
                ' Chr(30), with its last terminator trimmed, splits into 2 fields, so the counts
                ' match.
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "จำนวน Directory และ Tag ไม่เท่ากัน"))
                Exit Sub
            End If

            '- ตรวจสอบจบ record
            If Not fullMarc.EndsWith(Chr(29)) Then
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "อักขระปิดท้ายระเบียนไม่ถูกต้อง"))
                Exit Sub
            End If

            '- Base Address of data
            If CInt(marcLeader.Substring(12, 5)) <> marcLeader.Length + marcDirectory.Length + 1 Then
                ' The base address must equal 24 plus the directory length plus 1 for its
                ' terminator. For example, a 24-character directory needs "00049" at leader
                ' positions 12 to 16.
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "Base Address ไม่ถูกต้อง"))
                Exit Sub
            End If

            '- เลขในส่วน directory
            If Regex.IsMatch(marcDirectory, "[^0-9]") Then
                ' Every directory character, tag included, must be a digit, so an alphabetic tag
                ' is rejected here.
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "Directory รูปแบบไม่ถูกต้อง"))
                Exit Sub
            End If

        Catch ex As Exception
            errors.Add(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the faults repairMarc can correct, one message each; workingProcess only uses the
    ''' count to decide whether to repair. Messages added with an errors.Contains guard appear once
    ''' per record. The messages built by getMessage can repeat for every occurrence.
    ''' </summary>
    Private Sub checkWarning(ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef errors As List(Of String))
        errors = New List(Of String)
        Dim re As String = "[\p{P}\p{S}\s]"
        Dim Ind1 As String = ""
        Dim Ind2 As String = ""
        Dim subField As String = ""
        Dim dictSub As Dictionary(Of String, List(Of String)) = Nothing

        For Each keyPair As KeyValuePair(Of String, List(Of String)) In marcDict
            ' Tags compare as strings, so "900" to "999" are skipped, including the "999" bucket
            ' extractMarc uses for fields without entries.
            If keyPair.Key <> "leader" AndAlso keyPair.Key >= "900" Then Continue For
            For Each fieldValue As String In keyPair.Value
                Select Case keyPair.Key
                    Case "leader"
                        Dim lstChkTag() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", "[\s#a]", "[\s#a]", "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[#1234578uz]", "[#aciu]", "[#abc]", "4", "5", "0", "0"}
                        Dim chars() As Char = fieldValue.ToCharArray
                        For index As Integer = 0 To chars.Length - 1
                            Select Case index
                                ' These are the positions repairMarc resets. Position 7 is checked
                                ' only in checkMarcFormat.
                                Case 5, 6, 10, 11, 17, 18, 19, 20, 21, 22, 23
                                    If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "leader ตำแหน่งที่ {0} ข้อมูลไม่ถูกต้อง", index.ToString("00")))
                                Case Else
                            End Select

                        Next
                    Case "008"
                        ' A wrong length ends the 008 checks for this value, because the later
                        ' positions assume 40 characters.
                        If fieldValue.Length <> 40 Then
                            If Not errors.Contains("เขตข้อมูล 008 ความยาวไม่ถูกต้อง") Then errors.Add("เขตข้อมูล 008 ความยาวไม่ถูกต้อง")

                            Continue For
                        End If
                        '-ตรวจสอบว่ามีข้อมูลย่อยหรือไม่
                        If fieldValue.IndexOf(Chr(31)) > -1 Then
                            If Not errors.Contains("เขตข้อมูล 008 ไม่อนุญาตให้มีเขตข้อมูลย่อย") Then errors.Add("เขตข้อมูล 008 ไม่อนุญาตให้มีเขตข้อมูลย่อย")
                            ' A delimiter inside 008 also ends its checks. repairMarc removes it
                            ' along with its code.
                            Continue For
                        End If
                        '- ตรวจสอบตำแหน่งที่ 00 - 05 
                        If fieldValue.Length >= 6 Then
                            ' Uses the same outer-blank test that makes repairMarc insert the
                            ' server date.
                            If fieldValue.Substring(0, 6).Trim.Length <> 6 Then
                                If Not errors.Contains("เขตข้อมูล 008 ตำแหน่งที่ 00-05 ข้อมูลไม่ถูกต้อง") Then errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 00-05 ข้อมูลไม่ถูกต้อง")
                            End If
                        End If
                        '- ตรวจสอบตำแหน่งที่ 07 - 10 (ปีทีพิมพ์) ต้องเป็นตัวเลขหรือ #u 
                        If Not Regex.IsMatch(fieldValue.Substring(7, 4), "[0-9\-\+\|\#u]{4}") Then
                            If Not errors.Contains("เขตข้อมูล 008 ตำแหน่งที่ 07-10 ข้อมูลไม่ถูกต้อง") Then errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 07-10 ข้อมูลไม่ถูกต้อง")
                        End If
                        '- ตรวจสอบตำแหน่งที่ 15 - 17 รหัสประเทศ
                        If fieldValue.Length >= 18 Then
                            Dim ckCT As String = fieldValue.Substring(15, 3).Replace("'", "''").Replace(" ", "#")
                            Dim cntry = BelsaVik.InitialLoadData.dsCat.Country.FirstOrDefault(Function(o) (o.CountryCode.ToLower = ckCT.ToLower))
                            ' Flags exactly the cases repairMarc changes. These are a known code
                            ' not written exactly as in the table, and an unknown code matching
                            ' the Thai or US spellings that repairMarc maps. Other unknown codes
                            ' pass.
                            If ((cntry IsNot Nothing AndAlso cntry.CountryCode <> ckCT)) OrElse (cntry Is Nothing AndAlso Regex.IsMatch(ckCT, "((tha)|(us\s)|(us#)|(usa))", RegexOptions.IgnoreCase)) Then
                                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง"))
                            End If
                        End If
                        ' ##### ตรวจสอบภาษา #####
                        If fieldValue.Length >= 38 Then
                            Dim ckLang As String = fieldValue.Substring(35, 3).Replace("'", "''").Replace(" ", "#")
                            Dim lang = BelsaVik.InitialLoadData.dsCat.Language.FirstOrDefault(Function(o) (o.LangCode.ToLower = ckLang.ToLower))
                            ' Only a known language code written differently from the table is
                            ' flagged. An unknown code raises nothing here.
                            If lang IsNot Nothing Then
                                If lang.LangCode <> ckLang Then
                                    errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล 008 ตำแหน่งที่ 35-37 ข้อมูลไม่ถูกต้อง"))
                                End If
                            End If
                        End If

                        '- ตรวจสอบตำแหน่งที่ 39 
                        If fieldValue.Length >= 40 Then
                            ' Uses the same allowed set as the position 39 repair.
                            If Not Regex.IsMatch(fieldValue.Substring(39, 1), "[#cdu\|]") Then
                                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล 008 ตำแหน่งที่ 39 ข้อมูลไม่ถูกต้อง"))
                            End If
                        End If
                    Case Is <= "009"
                        '-ตรวจสอบว่ามีข้อมูลย่อยหรือไม่
                        If fieldValue.IndexOf(Chr(31)) > -1 Then
                            ' Reported once for every occurrence that contains a delimiter.
                            errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่อนุญาตให้มีเขตข้อมูลย่อย", keyPair.Key))
                        End If
                    Case Else
                        If fieldValue.Length < 5 Then
                            ' This uses the same five-character floor at which repairMarc drops a
                            ' value.
                            errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่มีข้อมูล", keyPair.Key))
                        Else
                            '- อ่านค่าตำแหน่งที่ 1 และ2
                            Ind1 = fieldValue.Substring(0, 1).Replace("'", "''")
                            Ind2 = fieldValue.Substring(1, 1).Replace("'", "''")
                            '- ลบข้อมูลตำแหน่งที่ 1 และ 2
                            fieldValue = fieldValue.Substring(2).Replace("'", "''")
                            '- เพิ่ม Subfield $a หากไม่มี
                            If Not fieldValue.StartsWith(Chr(31)) Then
                                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่ได้ขึ้นต้นด้วยเครื่องหมายข้อมูลย่อย", keyPair.Key))
                            End If
                            ' A $a delimiter is added, as in repairMarc, so the subfields below
                            ' are split the same way the repair will split them.
                            If Not fieldValue.StartsWith(Chr(31)) Then
                                fieldValue = Chr(31) & "a" & fieldValue
                            End If

                            '- ตรวจสอบตำแหน่งที่ 1 และ 2
                            Select Case keyPair.Key
                                Case "020", "250", "260"
                                    If Not Regex.IsMatch(Ind1, "[\s#23]") Then
                                        If Not errors.Contains("เขตข้อมูล " & keyPair.Key & " ตัวบ่งชิ้ตำแหน่งที่ 1 ข้อมูลไม่ถูกต้อง") Then errors.Add("เขตข้อมูล " & keyPair.Key & " ตัวบ่งชิ้ตำแหน่งที่ 1 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    If Not Regex.IsMatch(Ind2, "[\s#]") Then
                                        If Not errors.Contains("เขตข้อมูล " & keyPair.Key & " ตัวบ่งชิ้ตำแหน่งที่ 2 ข้อมูลไม่ถูกต้อง") Then errors.Add("เขตข้อมูล " & keyPair.Key & " ตัวบ่งชิ้ตำแหน่งที่ 2 ข้อมูลไม่ถูกต้อง")
                                    End If
                            End Select
                            '- ตัด Subfields ว่างออก แล้วตรวจสอบว่าสองหลักแรกเป็น Subfield 
                            fieldValue = fieldValue.Trim(Chr(31))
                            dictSub = New Dictionary(Of String, List(Of String))
                            For Each subStr As String In fieldValue.Split(Chr(31))
                                ' An empty piece, from two delimiters in a row, is turned into a
                                ' blank. Its code is then " " and it is reported below as an empty
                                ' subfield code.
                                If subStr.Length = 0 Then subStr = " "
                                subField = subStr.Substring(0, 1)
                                If Not dictSub.ContainsKey(subField) Then dictSub.Add(subField, New List(Of String))
                                dictSub(subField).Add(subStr.Substring(1))
                            Next
                            '- Check subfield and value
                            For Each pairSubfield As KeyValuePair(Of String, List(Of String)) In dictSub
                                If pairSubfield.Key = " " Then
                                    errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อยเป็นค่าว่างไม่อนุญาตให้ใช้งาน", keyPair.Key))
                                ElseIf pairSubfield.Key = vbNullChar Then
                                    errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อยไม่ถูกต้อง", keyPair.Key))
                                Else
                                    For Each subValue As String In pairSubfield.Value
                                        ' The code letter has already been removed here. So "no
                                        ' content after removing punctuation, symbols and
                                        ' whitespace" is the same test that repairMarc applies
                                        ' with the code letter still counted.
                                        If Regex.Replace(subValue, re, "").Trim.Length = 0 Then
                                            errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่มีข้อมูล", keyPair.Key, pairSubfield.Key))
                                        Else
                                            ' #### Check 020 subfield $a divide sign ####
                                            If keyPair.Key = "020" Then
                                                Dim bib020A As String = ""
                                                If pairSubfield.Key = "a" Then bib020A = subValue
                                                If bib020A.Trim.Length > 0 Then
                                                    If bib020A.Contains("-") Then
                                                        If Not errors.Contains("ISBN ต้องไม่มีเครื่องหมาย ""-"" ") Then errors.Add("ISBN ต้องไม่มีเครื่องหมาย ""-"" ")
                                                    End If
                                                End If
                                            End If
                                            ' #### Check 022 subfield $a divide sign ####
                                            If keyPair.Key = "022" Then
                                                Dim bib022A As String = ""
                                                If pairSubfield.Key = "a" Then bib022A = subValue
                                                If bib022A.Trim.Length >= 5 Then
                                                    ' Index 4 here matches index 5 in repairMarc,
                                                    ' because the code letter is gone. "1234-5678"
                                                    ' passes, while "12345678" is flagged.
                                                    If bib022A.Substring(4, 1) <> "-" Then
                                                        If Not errors.Contains("ISSN ต้องมีเครื่องหมาย ""-"" ") Then errors.Add("ISSN ต้องมีเครื่องหมาย ""-"" ")
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' ตรวจสอบรูปแบบ MARC Standard
    ''' </summary>
    ''' <param name="marcDict">Marc record</param>
    ''' <param name="errors">Errors ข้อความแจ้งเตือน</param>
    ''' <remarks></remarks>
    Private Sub checkMarcFormat(ByVal ctrlTag As String, ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef errors As List(Of String))
        ' Applies rules the repair does not fix. These are: required fields, at most one main
        ' entry, bib level against ISBN/ISSN, one control-number field with $a, tags, indicators
        ' and subfields known to dsArticle and their repeatability, ISBN and ISSN forms, and the
        ' presence and position of $a. A failing rule adds a message without stopping the rules
        ' after it.
        Dim Ind1 As String
        Dim Ind2 As String
        errors = New List(Of String)
        Dim re As String = "[\p{P}\p{S}\s]"
        Dim subField As String = ""
        Dim dictSub As Dictionary(Of String, List(Of String)) = Nothing
        '- ตรวขสอบ field ที่จำเป็นต้องมี
        '  local field
        If Not marcDict.ContainsKey(ctrlTag) Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่พบเขตข้อมูล local jmarcid"))
        '  008 Fixed Field
        If Not marcDict.ContainsKey("008") Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่พบเขตข้อมูล 008"))
        ' 245 Title Statement
        If Not marcDict.ContainsKey("245") Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่พบเขตข้อมูล 245"))
        ' CShort of True is -1, so c is minus the number of main-entry tags present, and anything
        ' below -1 means two or more. Example: 100 and 110 both present give -2.
        Dim c As Int16 = CShort(marcDict.ContainsKey("100")) + CShort(marcDict.ContainsKey("110")) + CShort(marcDict.ContainsKey("111")) + CShort(marcDict.ContainsKey("130"))
        If c < (-1) Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "พบเขตข้อมูล ชื่อผู้แต่ง มากกว่า 1 เขตข้อมูล"))

        Dim bibType As String = CStr(marcDict("leader")(0)).Substring(7, 1)
        ' Leader position 7 is the bib level. AndAlso binds tighter than OrElse, so the test reads
        ' as "m with 022" or "s with 020".
        If bibType = "m" AndAlso marcDict.ContainsKey("022") OrElse (bibType = "s" AndAlso marcDict.ContainsKey("020")) Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล ISBN/ISSN ไม่สอดคล้องกับค่าของ Bib Level"))

        '- ตรวเช็ค local jmarcid จะต้องไม่ช้ำ และจะต้องมีเขตข้อมูลย่อย
        If ctrlTag > "009" AndAlso marcDict.ContainsKey(ctrlTag) Then
            ' Applies only to a data-field control tag. A repeat is rejected, and a single value
            ' needs $a followed by at least one non-control character.
            If marcDict(ctrlTag).Count > 1 Then
                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล local jmarcid ซ้ำ"))
            Else
                If Not Regex.IsMatch(marcDict(ctrlTag)(0), "\x1F[a][^\p{C}]+") Then
                    errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล local jmarcid ไม่พบเขตข้อมูลย่อย a"))
                End If
            End If
        End If

        '- Start Check each field
        Ind1 = ""
        Ind2 = ""
        For Each keyPair As KeyValuePair(Of String, List(Of String)) In marcDict
            ' ##### ถ้าเป็น Tag Repeat ไม่ต้อง Check แล้วไปตรวจสอบกัน ระดับ Bibid #####
            If keyPair.Key <> "leader" AndAlso keyPair.Key >= "900" Then Continue For

            Select Case keyPair.Key
                Case "leader"
                    '-ตรวจสอบ Leader
                    Dim lstChkTag() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", "[\s#a]", "[\s#a]", "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[#1234578uz]", "[#aciu]", "[#abc]", "4", "5", "0", "0"}
                    Dim chars() As Char = marcDict("leader")(0).ToCharArray
                    For index As Integer = 0 To chars.Length - 1
                        Select Case index
                            Case 7
                                ' Only the bib level at position 7 is tested here. The other
                                ' positions were handled by checkWarning and repairMarc.
                                If Not Regex.IsMatch(chars(index), lstChkTag(index)) Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "leader ตำแหน่งที่ {0} ข้อมูลไม่ถูกต้อง", index.ToString("00")))
                            Case Else
                        End Select
                    Next
                Case Else ' ###  ตรวจสอบ Field ok  ###
                    '- ตรวจสอบความถูกต้องของ Tag
                    Dim aTag As BelsaVik.dsJournal.TagRow = BelsaVik.InitialLoadData.dsArticle.Tag.FirstOrDefault(Function(o) (o.TagID = keyPair.Key))
                    If aTag Is Nothing Then
                        errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่อนุญาตให้ใช้งาน", keyPair.Key))
                    ElseIf keyPair.Value.Count > 1 And Not aTag.Repeatable Then
                        ' ##### ตรวจสอบว่าซ้ำ หรือไม่ ####
                        errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่สามารถซ้ำได้", keyPair.Key))
                    End If
                    ' ############
                    For Each fieldValue As String In keyPair.Value
                        Select Case keyPair.Key
                            ' Control fields get no per-value checks here.
                            Case Is <= "009"
                            Case Else
                                '- อ่านค่าตำแหน่งที่ 1 และ2
                                Ind1 = fieldValue.Substring(0, 1).Replace("'", "''")
                                Ind2 = fieldValue.Substring(1, 1).Replace("'", "''")
                                '- ลบข้อมูลตำแหน่งที่ 1 และ 2
                                fieldValue = fieldValue.Substring(2).Replace("'", "''")
                                '- ตรวจสอบ Indicator ตัวที่ 1
                                If Ind1 <> " " Then
                                    If Not InitialLoadData.dsArticle.Indicator.Any(Function(o) (o.TagID = keyPair.Key AndAlso o.IndicatorNo = 1 AndAlso o.IndicatorCode = Ind1)) Then
                                        errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} Indicator ตำแหน่งที่ 1 ไม่ถูกต้อง", keyPair.Key))
                                    End If
                                End If
                                '- ตรวจสอบ Indicator ตัวที่ 2
                                If Ind2 <> " " Then
                                    If Not InitialLoadData.dsArticle.Indicator.Any(Function(o) (o.TagID = keyPair.Key AndAlso o.IndicatorNo = 2 AndAlso o.IndicatorCode = Ind2)) Then
                                        errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} Indicator ตำแหน่งที่ 2 ไม่ถูกต้อง", keyPair.Key))
                                    End If
                                End If

                                '- ตัด Subfields ว่างออก แล้วตรวจสอบว่าสองหลักแรกเป็น Subfield
                                fieldValue = fieldValue.Trim(Chr(31))
                                dictSub = New Dictionary(Of String, List(Of String))
                                For Each value As String In fieldValue.Split(Chr(31))
                                    ' Empty pieces are skipped here, unlike in checkWarning, which
                                    ' reports them.
                                    If value.Length = 0 Then Continue For
                                    subField = value.Substring(0, 1)
                                    If Not dictSub.ContainsKey(subField) Then dictSub.Add(subField, New List(Of String))
                                    dictSub(subField).Add(value.Substring(1))
                                Next
                                '- Check subfield and value
                                For Each pairSubfield As KeyValuePair(Of String, List(Of String)) In dictSub
                                    Select Case pairSubfield.Key
                                        ' Subfield 0 is neither looked up nor checked for
                                        ' repeatability or form.
                                        Case "0" '- ข้ามกรณี subfield 0
                                        Case Else
                                            Dim lstsubField As BelsaVik.dsJournal.SubfieldRow = BelsaVik.InitialLoadData.dsArticle.Subfield.FirstOrDefault(Function(o) (o.TagID = keyPair.Key AndAlso o.Subfield = pairSubfield.Key))
                                            '###### ตรวจสอบว่าเขตข้อมูลช้ำได้หรือไม่ ######
                                            If lstsubField Is Nothing Then
                                                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่อนุญาตให้ใช้งาน", keyPair.Key, pairSubfield.Key))
                                            ElseIf pairSubfield.Value.Count > 1 And Not lstsubField.Repeatable Then
                                                errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่สามารถซ้ำได้", keyPair.Key, pairSubfield.Key))
                                            End If
                                            '###### ตรวจสอบรูปแบบข้อมูลของ 020,022 subfield $a ######
                                            For Each valueSub As String In pairSubfield.Value
                                                If keyPair.Key = "020" AndAlso pairSubfield.Key = "a" Then
                                                    '### ISBN field : $a Must be digit only len = 10 or 13 ###
                                                    Dim cValue As String = Regex.Match(valueSub, "^([0-9X]{10,})", RegexOptions.IgnoreCase).Value
                                                    If cValue = "" Then
                                                        If Not errors.Contains("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก") Then errors.Add("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก")
                                                    Else
                                                        If Not Regex.IsMatch(cValue, "^([0-9]{13}|([0-9]{12}X)|[0-9]{10}|([0-9]{9}X))$", RegexOptions.IgnoreCase) Then
                                                            If Not errors.Contains("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก") Then errors.Add("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก")
                                                        End If
                                                    End If

                                                End If
                                                If keyPair.Key = "022" AndAlso pairSubfield.Key = "a" Then
                                                    '# ISSN field : $a Must be digit only size 4 char and then add '-' then add the other 4 char **
                                                    Dim cValue As String = Regex.Match(valueSub, "^([0-9]{4}\-[0-9X]{4,})", RegexOptions.IgnoreCase).Value
                                                    If cValue.Length <> 9 Then
                                                        If Not errors.Contains("ISSN ต้องเป็นตัวเลข 8 หลักหรือ X และมีเครื่องหมาย -(ขีด) คั่นกลาง") Then errors.Add("ISSN ต้องเป็นตัวเลข 8 หลักหรือ X และมีเครื่องหมาย -(ขีด) คั่นกลาง")
                                                    End If
                                                End If
                                            Next
                                    End Select
                                Next
                                '- ตรวจสอบความสัมพันธ์ของ field  กรณี Bib record ต้องมี $a ตัวแรก
                                Select Case keyPair.Key
                                    ' These tags must contain a $a somewhere in the field.
                                    Case "100", "110", "111", "130", "245", "250", "300", "600", "610", "611", "630", "648", "650", "651", "655", "700", "710", "711", "800", "810", "811", "830"
                                        '# เขตข้อมูล 1XX,245,250,300,600-630,648,65X,700-711,800-830 ต้องมี $a **
                                        If Not dictSub.ContainsKey("a") Then errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่พบเขตข้อมูลย่อย a", keyPair.Key))
                                End Select
                                '- ตรวจสอบลำดับ Subfield ให้ขึ้นต้นด้วย a
                                Select Case keyPair.Key
                                    Case "100", "110", "111", "130", "245", "600", "610", "611", "630", "648", "650", "651", "655", "700", "710", "711", "800", "810", "811", "830"
                                        ' Keys(0) is the first code added, which is the code of
                                        ' the first non-empty subfield. With no subfields at all
                                        ' it is Nothing, which also fails. 250 and 300 need $a but
                                        ' not in first place.
                                        If dictSub.Keys(0) <> "a" Then
                                            errors.Add(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} เขตข้อมูลย่อย a ต้องลงรายการเป็นตำแหน่งแรก", keyPair.Key))
                                        End If
                                End Select
                        End Select
                    Next
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Runs the BelsaVik loaders for country, language and MARC index data. These are the kinds of
    ''' lookup rows that repairMarc, checkWarning and checkMarcFormat query through InitialLoadData.
    ''' </summary>
    Private Sub prepairAnalyze()
        BelsaVik.initialMARCLoad.loadCountry()
        BelsaVik.initialMARCLoad.loadLanguage()
        BelsaVik.initialMARCLoad.loadMarcIndex()
    End Sub

End Class
