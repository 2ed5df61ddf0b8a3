' Turns library call numbers into fixed-width strings in which letters, digits and parts line up
' for plain string comparison. normalizedLC and normalizedLC_B handle Library of Congress style
' numbers, normalizedDC and normalizedDC_B Dewey style ones, and normalizedLocalCall local
' numbers. All are shared functions and keep no state between calls. normalizedLC_B fills a
' CallNoPart with the pieces it recognises and builds its result from each piece's sort form.
' normalizedDC and normalizedLocalCall split their input with SplitWords2 and zero-pad the first
' three words.
Imports System.Text.RegularExpressions
Public Class CallNo
    ''' <summary>
    ''' Holds the five pieces found by normalizedLC_B, each with a padded sort form; CallNoSort
    ''' joins the sort forms and is what normalizedLC_B returns.
    ''' </summary>
    Public Class CallNoPart
        Public Property Prefix As String = ""
        Public Property Classno As String = ""
        Public Property Cluster As String = ""
        Public Property Year As String = ""
        Public Property Item As String = ""

        Public Property PrefixSort As String = ""
        Public Property ClassnoSort As String = ""
        Public Property ClusterSort As String = ""
        Public Property YearSort As String = ""
        Public Property ItemSort As String = ""
        Public Property CallNoSort As String = ""

    End Class
    ''' <summary>
    ''' Reads up to three letters, class-number digits, a decimal part, two letter-and-digit cutters
    ''' and a rest, then pads each into a fixed-width field. If the first pattern reports no capture
    ''' groups, a second pattern without the class-number digits is tried, and its groups land one
    ''' index lower, in res(1) to res(7).
    ''' </summary>
    Public Shared Function normalizedLC(_input As String) As String

        Dim count As Integer
        Dim res As New System.Collections.ArrayList

        ' Uppercasing lets [A-Z] cover lowercase input; Thai letters are unaffected.
        _input = _input.ToUpper
        Dim options As RegexOptions = RegexOptions.None

        Dim myRegex As New System.Text.RegularExpressions.Regex(
            "([A-Z]{1,3})\s*(\d+)\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$",
            options)
        Dim myMatch As Match = myRegex.Match(_input)

        ' Groups.Count counts the pattern's groups plus the whole match, so this test is true only
        ' when the match reports no capture groups at all.
        If myMatch.Groups.Count - 1 = 0 Then
            Dim myRegex2 As New System.Text.RegularExpressions.Regex(
                "([A-Zก-ฮ]{1,3})\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", _
                options)
            Dim myMatch2 As Match = myRegex2.Match(_input)

            For count = 0 To myMatch2.Groups.Count - 1
                Dim groupObj As [Group] = myMatch2.Groups(count)
                res.Add(groupObj.Value)
            Next

            ' Three blanks make indices 8 to 10 exist, since res(10) receives the result.
            res.Add("")
            res.Add("")
            res.Add("")
            ' With no groups from either pattern, index 10 holds one of the blanks added below, so
            ' the function returns an empty string.
            If myMatch2.Groups.Count - 1 = 0 Then
                res.Add(_input)
                For count = 0 To 7
                    res.Add("")
                Next
                res.Add("Input")
                count = 0
            Else

                ' A last-cutter letter run with no digits after it, or a digit run with no letters
                ' before it, is moved to the front of the rest text.
                If res(5).ToString <> "" And res(6).ToString = "" Then
                    res(7) = res(5).ToString & res(7).ToString
                    res(5) = ""
                End If


                If res(5).ToString = "" And res(6).ToString <> "" Then
                    res(7) = res(6).ToString & res(7).ToString
                    res(6) = ""
                End If
                ' Spaces are removed from the rest. Five characters split into one letter field
                ' and four trailing ones, e.g. "C2003" gives "C" and "2003", while any other
                ' length above one moves whole into res(8).
                If res(7).ToString <> "" Then
                    res(7) = res(7).ToString.Replace(" ", "")
                    If res(7).ToString.Length = 5 Then
                        res(8) = Mid(res(7).ToString, 2)
                        res(7) = Mid(res(7).ToString, 1, 1)
                    ElseIf res(7).ToString.Length > 1 Then
                        res(8) = res(7)
                        res(7) = ""
                    End If
                End If
                ' When the first cutter is complete and the second is empty, res(3) and res(4)
                ' shift one place right, so res(3), which is padded as the decimal field, is left
                ' blank.
                If Not IsNumeric(res(3)) Then
                    If res(3).ToString <> "" And res(4).ToString <> "" And res(5).ToString = "" Then
                        res(5) = res(4).ToString
                        res(4) = res(3).ToString
                        res(3) = ""
                    End If

                Else

                End If
                Dim str1 As Char = " "
                ' Widths match the other branch: 3 letters, 4 digits padded left, a dot, then
                ' fields of 4, 2, 4, 2, 4 and 2 characters, then the rest unpadded.
                res(10) = res(1).ToString.PadRight(3, str1) &
                    (res(2).ToString.PadLeft(4, "0") & ".") &
                    res(3).ToString.PadRight(4, "0") &
                    res(4).ToString.PadRight(2, str1) &
                    res(5).ToString.PadRight(4, "0") &
                    res(6).ToString.PadRight(2, str1) &
                    res(7).ToString.PadRight(4, "0") &
                    res(8).ToString.PadRight(2, str1) &
                    res(9).ToString
                count = 0
            End If
            count = 0
        Else

            For count = 0 To myMatch.Groups.Count - 1
                Dim groupObj As [Group] = myMatch.Groups(count)
                res.Add(groupObj.Value)
            Next

            res.Add("")
            res.Add("")
            ' Same shifting as the second-pattern branch, one index higher because group 2 holds
            ' the class-number digits here.
            If res(6).ToString <> "" And res(7).ToString = "" Then
                res(8) = res(6).ToString & res(8).ToString
                res(6) = ""
            End If


            If res(6).ToString = "" And res(7).ToString <> "" Then
                res(8) = res(7).ToString & res(8).ToString
                res(7) = ""
            End If
            If res(8).ToString <> "" Then
                res(8) = res(8).ToString.Replace(" ", "")
                If res(8).ToString.Length = 5 Then
                    res(9) = Mid(res(8).ToString, 2)
                    res(8) = Mid(res(8).ToString, 1, 1)
                ElseIf res(8).ToString.Length > 1 Then
                    res(9) = res(8)
                    res(8) = ""
                End If
            End If
            Dim str1 As Char = " "
            ' Trace for "QA76.73 .P98 2003": groups give QA, 76, 73, P, 98, an empty letter run
            ' and 2003; 2003 moves into the rest and, being four characters, into res(9), giving
            ' "QA 0076.7300P 9800  0000  2003".
            res(10) = res(1).ToString.PadRight(3, str1) &
                (res(2).ToString.PadLeft(4, "0") & ".") &
                res(3).ToString.PadRight(4, "0") &
                res(4).ToString.PadRight(2, str1) &
                res(5).ToString.PadRight(4, "0") &
                res(6).ToString.PadRight(2, str1) &
                res(7).ToString.PadRight(4, "0") &
                res(8).ToString.PadRight(2, str1) &
                res(9).ToString
            count = 0
        End If
        Return res(10).ToString
    End Function
    ''' <summary>
    ''' The first word loses its dots and is zero-padded to 20. The second word is marked at each
    ''' switch between digits and other characters and padded to 20, and a third word is appended
    ''' unchanged; later words are dropped. E.g. "823 W123" gives "823" plus 17 zeros, then
    ''' "W0000012300000000000".
    ''' </summary>
    Public Shared Function normalizedDC(_input As String) As String
        Dim _output As String = ""
        Dim strDecimal As String = ""
        Dim strOthers As String = ""
        Dim strPrefix As String = ""
        Dim strMain As String = ""

        strPrefix = _input
        Try
            If strPrefix <> "" Then
                Dim parts As String() = SplitWords2(strPrefix)
                strMain = parts(0)
                If parts.Length > 1 Then strDecimal = parts(1)
                If parts.Length > 2 Then If parts(2) <> "" Then strOthers = parts(2)
                strMain = Replace(strMain, ".", "")
                If strDecimal <> "" Then
                    strDecimal = Replace(strDecimal, ".", "")
                    Dim countNum As Integer = 0
                    Dim lastNum As Integer = 0
                    Dim tempStr As String = ""
                    ' lastNum starts at 0, so a leading digit also counts as a switch; each switch
                    ' appends five zeros before the new character.
                    For pos As Integer = 0 To strDecimal.Length - 1
                        If IsNumeric(strDecimal.Substring(pos, 1)) Then
                            countNum = 1
                        Else
                            countNum = 0
                        End If
                        If countNum = lastNum Then
                            tempStr = tempStr & strDecimal.Substring(pos, 1)
                        Else
                            tempStr = tempStr.PadRight(tempStr.Length + 5, "0") & strDecimal.Substring(pos, 1)
                            lastNum = countNum
                        End If

                    Next
                    strDecimal = tempStr.PadRight(20, "0") & strOthers
                Else
                End If
                ' strOthers is only appended inside the decimal branch, so a third word is lost
                ' when the second is empty.
                _output = strMain.PadRight(20, "0") & strDecimal
            Else
                _output = _input
            End If
        Catch ex As Exception
            _output = _input
        End Try
        Return _output

    End Function

    ''' <summary>
    ''' Input starting with a digit after trimming is returned unchanged. Otherwise it is tidied,
    ''' split on spaces, and the words are tried in order against the prefix, class number, cluster,
    ''' year and item slots. When a word does not fit a slot, a space placeholder is inserted so the
    ''' word is tried against the next slot. The result joins the padded sort forms of all five
    ''' pieces.
    ''' </summary>
    Public Shared Function normalizedLC_B(_input As String) As String

        If Regex.IsMatch(_input.Trim(), "^[0-9]") = True Then Return _input

        '* _input : Call number

        '* แปลงข้อมูลให้อยู่ในรูปที่ใกล้เคียงกันในทุก ๆ แหล่งข้อมูล

        '* 1) ตัด special char ตัวแรกข้างหน้าออก
        _input = Regex.Replace(_input, "^[\p{P}\p{C}\s]", "")

        '2) ในกรณีที่ระหว่าง a-z หรือ ก-ฮ และ . เป็นตัวอักษรปนติดกันให้เพิ่มเว้นวรรคระหว่าง a-z/ก-ฮ กับ .
        'เช่น a.ก => a. ก ,a.b => a.b ,.ก => . ก
        If Regex.IsMatch(_input, "([a-zA-Z]+\.[ก-ฮ]+)|([ก-ฮ]+\.[a-zA-Z]+)") Then
            _input = String.Join(" ", Regex.Split(_input, "(?<=[a-zA-Z]\.)(?=[ก-ฮ])|(?<=[ก-ฮ]\.)(?=[a-zA-Z])"))
        End If

        '3) ให้เพิ่มเว้นวรรคระหว่าง a-z กับ ก-ฮ ที่ติดกัน
        'เช่น aก => a ก , กa => ก a
        If Regex.IsMatch(_input, "([a-zA-Z]+[ก-ฮ]+)|([ก-ฮ]+[a-zA-Z]+)") Then
            _input = String.Join(" ", Regex.Split(_input, "(?<=[a-zA-Z])(?=[ก-ฮ])|(?<=[ก-ฮ])(?=[a-zA-Z])"))
        End If

        '4) ลบเว้นวรรคระหว่าง . กับ 0-9
        'เช่น ก. 1/1 => ก.1/1 , 1. 1/1 => 1.1/1
        _input = Regex.Replace(_input, "(\.\s)([0-9])", ".$2")

        '5) ลดเว้นวรรคเกิน 1 ตัว ให้เหลือ 1 ตัว
        _input = Regex.Replace(_input, "\s{2,}", " ")

        '6) ทำให้ "_input" อยู่ในรูปที่ใกล้เดียงกัน ในทุก ๆ กรณี เช่น ก . 1/1 => ก.1/1
        _input = _input.Replace(" .", ".")

        '7) ตัดช่องว่างข้างหน้าและข้างหลังออก
        _input = _input.Trim

        '------------------------------------------

        '* 2) แบ่ง "_input" ด้วยช่องว่าง (Space) แล้วใน "_input" จะแบ่งได้เป็น n ส่วน
        Dim listCallno As List(Of String) = _input.Split(" "c).ToList()

        Dim pattern_prefix As String =
            "^(([a-zA-Z]+|[ก-ฮ]+)\.?)+$"

        Dim pattern_classno As String =
            "^([a-zA-Z]+|[ก-ฮ]+)([0-9]+(\.[a-zA-Zก-ฮ0-9]+)*)?$"

        Dim pattern_cluster As String =
            "^([a-zA-Z]+|[ก-ฮ]+)([0-9]+[a-zA-Zก-ฮ0-9]*)?$"

        Dim pattern_year As String =
            "^[^\p{L}]*[1-2][0-9]{1,3}"

        '* 2.4) กรณีเลขหลักแรกเป็นเลข แต่ไม่ใช่ปี ศตวรรษที่ 11 - 29 ให้รวมเข้ากับส่วนก่อนหน้า
Re:
        ' Restarting here after each merge drops the Nothing left behind and any lone punctuation
        ' token, then rescans from the start until no merge happens.
        listCallno.RemoveAll(Function(o) o Is Nothing OrElse Regex.IsMatch(o, "^[\p{P}\s]$"))

        For i = 0 To listCallno.Count - 1
            ' A later word starting with a digit stays separate only if it starts with 1 or 2
            ' followed by another digit: "3" is appended to the word before it, while "10" and
            ' "2003" stay as their own words.
            If i > 0 AndAlso Regex.IsMatch(listCallno(i), "^[0-9]") Then
                If Not Regex.IsMatch(listCallno(i), "^[1-2][0-9]{1,3}") Then
                    listCallno(i - 1) += listCallno(i) : listCallno(i) = Nothing
                    GoTo Re
                End If
            End If
        Next


        '* 2.5) ตรวจสอบและจัดลำดับ ใน "_input" ว่าประกอบด้วยข้อมูลแต่ละส่วนเป็น prefix, classno, cluster, year หรือ item
        '*      *ตรวจสอบ prefix
        '*      *ตรวจสอบ classno
        '*      *ตรวจสอบ cluster
        '*      *ตรวจสอบ year
        '*      *ตรวจสอบ item

        Dim n As CallNoPart
        n = New CallNoPart

        Dim match As String = ""
        Dim matchIndex As Integer = 0

        Dim tempStr As String
        '-----
        If matchIndex < listCallno.Count Then
            match = Regex.Match(listCallno(matchIndex), pattern_prefix).Value

            If match.Trim <> "" Then
                n.Prefix = match.Trim
            Else
                listCallno.Insert(matchIndex, " ")
            End If

            matchIndex += 1
        End If
        '-----
        If matchIndex < listCallno.Count Then
            match = Regex.Match(listCallno(matchIndex), pattern_classno).Value
            If match.Trim <> "" Then
                n.Classno = match.Trim
            Else
                ' The class-number slot never gets a placeholder; a word failing the pattern is
                ' still taken as it stands.
                n.Classno = listCallno(matchIndex)
            End If
            matchIndex += 1
        End If

        '-----
        If matchIndex < listCallno.Count Then
            match = Regex.Match(listCallno(matchIndex), pattern_cluster).Value

            If match.Trim <> "" Then
                n.Cluster = match.Trim
            Else
                listCallno.Insert(matchIndex, " ")
            End If
            matchIndex += 1
        End If
        '-----
        If matchIndex < listCallno.Count Then
            ' The year pattern allows leading non-letters, so "[2003]" first matches "[2003" and
            ' the inner match then keeps 2003.
            match = Regex.Match(listCallno(matchIndex), pattern_year).Value
            If match.Trim() <> "" Then
                match = Regex.Match(match, "[1-2][0-9]{1,3}").Value
                If match.Trim() <> "" Then
                    n.Year = match.Trim
                Else
                    listCallno.Insert(matchIndex, " ")
                End If
            Else
                listCallno.Insert(matchIndex, " ")
            End If
            matchIndex += 1
        End If

        '-----
        If matchIndex < listCallno.Count Then
            ' All remaining words, placeholders included, form the item, with outer punctuation
            ' and extra spaces removed.
            tempStr = String.Join(" ", listCallno.ToArray, matchIndex, listCallno.Count - matchIndex)
            tempStr = Regex.Replace(tempStr, "^[\p{P}]+", "")
            tempStr = Regex.Replace(tempStr, "[\p{P}]+$", "")
            tempStr = Regex.Replace(tempStr, "\s{2,}", " ")
            tempStr = tempStr.Trim
            n.Item = tempStr
        End If


        If n.Prefix <> "" Then n.PrefixSort = n.Prefix.PadRight(10, " "c)
        ' A year shorter than four digits is padded with trailing zeros, e.g. "19" gives "1900".
        If n.Year <> "" Then n.YearSort = n.Year.PadRight(4, "0"c)

        Dim strArr() As String

        ' Splits at every change between letters, digits and punctuation. Digit runs before any
        ' dot pad left with zeros, later digit runs pad right with zeros, and letter runs pad
        ' right with spaces to 5. "QA76.73" gives "QA   00076.73000".
        strArr = Regex.Split(n.Classno, "(?<=[^\p{L}])(?=[\p{L}])|(?<=[^\d])(?=[\d])|(?<=[^\p{P}])(?=[\p{P}])")
        For i = 0 To strArr.Length - 1
            If Regex.IsMatch(strArr(i), "^[\d]+$") Then
                strArr(i) = If(Array.IndexOf(strArr, ".", 0, i) < 0, strArr(i).PadLeft(5, "0"c), strArr(i).PadRight(5, "0"c))

            ElseIf Regex.IsMatch(strArr(i), "^[\p{L}]+$") Then
                strArr(i) = strArr(i).PadRight(5, " "c)
            End If
        Next
        n.ClassnoSort = String.Join("", strArr)

        strArr = Regex.Split(n.Cluster, "(?<=[^\p{L}])(?=[\p{L}])|(?<=[^\d])(?=[\d])|(?<=[^\p{P}])(?=[\p{P}])")
        For i = 0 To strArr.Length - 1
            If Regex.IsMatch(strArr(i), "^[\d]+$") Then
                ' Cluster digits always pad right, so "P98" becomes "P    98000" and compares like
                ' a decimal fraction.
                strArr(i) = strArr(i).PadRight(5, "0"c)

            ElseIf Regex.IsMatch(strArr(i), "^[\p{L}]+$") Then
                strArr(i) = strArr(i).PadRight(5, " "c)
            End If
        Next

        n.ClusterSort = String.Join("", strArr)

        strArr = Regex.Split(n.Item, "(?<=[^\p{L}])(?=[\p{L}])|(?<=[^\d])(?=[\d])|(?<=[^\p{P}])(?=[\p{P}])")
        For i = 0 To strArr.Length - 1
            If Regex.IsMatch(strArr(i), "^[\d]+$") Then
                ' Item digits pad left instead, so "v.2" gives "v    .00002" and "v.10" gives "v
                ' .00010", which compare by number; runs longer than five digits are left as they
                ' are.
                strArr(i) = strArr(i).PadLeft(5, "0"c)

            ElseIf Regex.IsMatch(strArr(i), "^[\p{L}]+$") Then
                strArr(i) = strArr(i).PadRight(5, " "c)
            End If
        Next
        n.ItemSort = String.Join("", strArr)


        ' Prefix, class number and cluster each take 20 columns and the year 5, so each piece
        ' starts at a fixed position as long as no sort form exceeds its width.
        n.CallNoSort = ""
        n.CallNoSort += n.PrefixSort.PadRight(20, " "c)

        n.CallNoSort += n.ClassnoSort.PadRight(20, " "c)


        n.CallNoSort += n.ClusterSort.PadRight(20, " "c)

        n.CallNoSort += n.YearSort.PadRight(5, " "c)


        n.CallNoSort += n.ItemSort

        Return n.CallNoSort

    End Function

    Public Shared Function normalizedDC_B(_input As String) As String

        'ตัดช่องว่าง (Space) เกิน 1 ตัว ให้เหลือ 1 ตัว
        Dim dc As String

        dc = Regex.Replace(_input.Trim(), "\s{2,}", " ")
        dc = dc.Replace(" .", ".")

        Dim strs As List(Of String) = dc.Split(" "c).ToList()
        Select Case strs.Count
            Case 0 : Return ""
            Case 1 : strs.Add("@@@00000@") : strs.Add("0000")
            Case 2 : strs.Add("0000")
        End Select

        'number
        strs(0) = Decimal.Parse(strs(0)).ToString("000.0000000000")

        'prefix
        Dim prefix As List(Of String) = Regex.Split(strs(1), "(?<=\d)(?=\p{L})|(?<=\p{L})(?=\d)").ToList()

        ' The cutter is split at letter-digit boundaries, and a cutter starting with digits gets
        ' "@@@" as its letter part. Letters are uppercased and cut or padded with @ to 3, digits
        ' are cut or padded with zeros to 5, and a missing third piece becomes "@". So "S123"
        ' gives "S@@12300@".
        If IsNumeric(prefix(0)) Then prefix.Insert(0, "@@@")
        prefix(0) = Mid(prefix(0).ToUpper & "@@@", 1, 3)

        If prefix.Count < 2 Then prefix.Add("00000") Else prefix(1) = Mid(prefix(1) & "00000", 1, 5)

        If prefix.Count < 3 Then prefix.Add("@")

        strs(1) = String.Join("", prefix.ToArray)

        ' A numeric year shorter than four digits is padded right with zeros, a longer one is
        ' kept, and a non-numeric one becomes "0000".
        If IsNumeric(strs(2)) Then
            If strs(2).Length < 4 Then strs(2) = Mid(strs(2) & "0000", 1, 4)
        Else
            strs(2) = "0000"
        End If

        'ใส่ตัวอักษรคั่นหน้าตัวเลขแต่ละหลัก ตามชนิดอักษรของ prefix
        Dim separator As String = ""
        Dim prefixStr As String = strs(1)
        ' The first cutter character that is not "@" picks the separator: a Latin letter or digit
        ' gives "A", and anything else, such as a Thai letter, gives "ก". The placeholder cutter
        ' contains digits, so it gives "A".
        If Regex.IsMatch(CStr(prefixStr.First(Function(c) CStr(c) <> "@")), "[\@a-zA-Z0-9]") Then
            separator = "A"
        Else
            separator = "ก"
        End If
        ' Each character after the first, except a dot or "$", gets the separator before it, so
        ' "823.9140000000" becomes "8A2A3.A9A1A4A0A0A0A0A0A0A0".
        strs(0) = Regex.Replace(strs(0), "(?<=.)([^$\.])", separator & "$1")

        normalizedDC_B = String.Join(" ", strs.ToArray)

    End Function

    'localCall
    Public Shared Function normalizedLocalCall(_input As String) As String
        Dim strDecimal As String = ""
        Dim strOthers As String = ""
        Dim strPrefix As String = ""
        Dim strMain As String = ""

        ' Dots become spaces first, so "823.9 W123" splits into "823", "9" and "W123". A single
        ' pass over double spaces leaves two where there were three, and the split then yields an
        ' empty word.
        _input = Replace(Replace(_input, ".", " "), "  ", " ")
        strPrefix = _input
        Try
            If strPrefix <> "" Then
                Dim parts As String() = SplitWords2(strPrefix)
                strMain = parts(0)
                If parts.Length > 1 Then strDecimal = parts(1)
                If parts.Length > 2 Then If parts(2) <> "" Then strOthers = parts(2)
                strMain = Replace(strMain, ".", " ")

                If strDecimal <> "" Then
                    Dim myAL As New ArrayList(strDecimal.Length - 1)

                    strDecimal = Replace(strDecimal, ".", "")

                    Dim countNum As Integer = 0
                    Dim lastNum As Integer = 0
                    Dim tempStr As String = ""
                    ' The first character is always its own piece, and the second always starts
                    ' the next run whatever its type. After that, a switch between digits and
                    ' other characters starts a new piece, and the last run is flushed at the
                    ' final position. "W123" gives "W" and "123".
                    For pos As Integer = 0 To strDecimal.Length - 1
                        If IsNumeric(strDecimal.Substring(pos, 1)) Then
                            countNum = 1
                        Else
                            countNum = 0
                        End If
                        If pos = 0 Then
                            myAL.Add(strDecimal.Substring(pos, 1))
                        Else
                            If countNum = lastNum Or pos = 1 Then
                                tempStr = tempStr & strDecimal.Substring(pos, 1)
                            Else
                                myAL.Add(tempStr)
                                tempStr = strDecimal.Substring(pos, 1)
                            End If
                        End If
                        If pos = strDecimal.Length - 1 Then
                            myAL.Add(tempStr)
                        End If
                        lastNum = countNum
                    Next
                    tempStr = ""
                    ' Empty pieces, as left by a one-character word, are skipped. Each piece pads
                    ' right to 5 with zeros and the whole to 15, then the third word is appended.
                    ' "823.9 W123" gives "823" plus 17 zeros, then "900000000000000W123".
                    For pos As Integer = 0 To myAL.Count - 1
                        If myAL(pos).ToString <> "" Then
                            tempStr = tempStr & myAL(pos).ToString.PadRight(5, "0")
                        End If
                    Next
                    strDecimal = tempStr.PadRight(15, "0") & strOthers

                End If
                normalizedLocalCall = strMain.PadRight(20, "0") & strDecimal
            Else
                normalizedLocalCall = _input
                Exit Function
            End If
        Catch ex As Exception
            ' On error the dot-replaced input, not the caller's original, is returned.
            normalizedLocalCall = _input
        End Try
    End Function


    ''' <summary>
    ''' Splitting on a single space keeps empty entries between consecutive spaces, so a caller's
    ''' parts(1) can be empty.
    ''' </summary>
    Public Shared Function SplitWords2(ByVal s As String) As String()
        Return s.Split(" "c)     ' Return as many words as we need to
    End Function

End Class
