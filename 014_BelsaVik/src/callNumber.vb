' Turns call-number subfield text into padded strings that sort in shelf order, and orders control
' fields by tag. addLCCallNumber and addDCCallNumber are the public entry points. Both first clean
' the subfield with replaceText_LCCallNo: delimiters are turned into spaces, ChrW(30) is dropped
' and the text is uppercased. Text that starts with a letter goes through normalizedLC, and its
' pieces are copied by position into a DataTable row; text that starts with a digit goes through
' the numeric branch of addDCCallNumber. Each call builds its own table or lists, so calls share
' no state. cfCompare is a separate IComparer over ControlFieldImpl tags.
Imports BelsaVik.MARC4VB.MARC.impl
Imports System.Text.RegularExpressions

Public Class callNumber

    ''' <summary>
    ''' Cleans subfield text and strips trailing punctuation. Cuttext, when set, is a count of
    ''' leading characters to drop first.
    ''' </summary>
    Private Function replaceText(ByVal strInput As String, ByVal Cuttext As String) As String

        ' Removing "#" lets a Cuttext of "#" count as blank.
        Cuttext = Replace(Cuttext, "#", "")
        ' The delimiter before code "a" is removed with no space, so the first subfield joins the
        ' text directly. Each other listed code becomes a single space.
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace( _
                    Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "c", " "), ChrW(31) & "d", " "), ChrW(31) & "e", " "), ChrW(31) & "f", " "), ChrW(31) & "g", " "), ChrW(31) & "h", " "), _
                    ChrW(31) & "i", " "), ChrW(31) & "j", " "), ChrW(31) & "k", " "), ChrW(31) & "l", " "), ChrW(31) & "m", " "), ChrW(31) & "n", " "), ChrW(31) & "o", " "), ChrW(31) & "p", " "), ChrW(31) & "q", " "), ChrW(31) & "r", " "), ChrW(31) & "s", " "), ChrW(31) & "t", " "), _
                    ChrW(31) & "2", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(strInput, ChrW(31) & "v", " "), ChrW(31) & "x", " "), ChrW(31) & "y", " "), ChrW(31) & "z", " ")

        ' Codes not in the lists above, such as ChrW(31) & "u", lose only the delimiter here, so
        ' their code letter stays glued to the text.
        strInput = Replace(strInput, ChrW(30), "")
        strInput = Replace(strInput, ChrW(31), "")

        ' This is a single pass, so three spaces become two rather than one.
        strInput = Replace(strInput, "  ", " ")

        strInput = Trim(strInput)

        ' Empty text skips both branches and falls through to the Return at the end, giving "".
        If Trim(strInput).Length = 0 Then
        Else
            If Trim(Cuttext) = "" Then
                ' The Length guard matters: on "" LastIndexOf returns -1, which equals Length - 1,
                ' and Remove would then be called on an empty string.
                If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then
                    strInput = strInput.Remove(strInput.Length - 1, 1)
                End If
                strInput = Replace(strInput, "  ", " ")
                Return Trim(strInput)
            Else
                Try
                    ' A non-numeric Cuttext makes CInt throw, and so does a count longer than the
                    ' text, through Right with a negative length. Either way the Catch skips every
                    ' trailing strip below. Example: Cuttext "4" and "The cat." give Right(…, 4) =
                    ' "cat.", which the strips reduce to "cat".
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If

                    ' The marks are stripped in the order ".", "/", ",", "--", and the whole round
                    ' runs twice so stacked marks clear. For example, "Title /." becomes "Title /"
                    ' and then "Title ", and the final Trim gives "Title". The text is not trimmed
                    ' between strips, so a space between two marks stops the later strips.
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    ' LastIndexOf("--") = Length - 2 means the text ends in "--". The Length > 1
                    ' guard stops a one-character text from matching, because that case compares
                    ' -1 with -1.
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If

                    ' Second round of the same four strips.
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If

                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If


                Catch ex As Exception

                End Try


                strInput = Replace(strInput, "  ", " ")
                strInput = Trim(strInput)

                Return Trim(strInput)
            End If
        End If

        ' Reached only when the cleaned text is empty.
        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        Return strInput

    End Function

    ''' <summary>
    ''' This is a lighter cleanup than replaceText. Only codes a, b, 3, 6 and 8 are handled, and any
    ''' other delimiter stays in the text. Uppercasing lets the [A-Z] classes in normalizedLC match
    ''' lowercase input.
    ''' </summary>
    Private Function replaceText_LCCallNo(ByVal strInput As String) As String
        Try
            strInput = Replace(Replace(Replace(Replace(Replace( _
                        Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "3", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " "), _
                        ChrW(30), "")
            strInput = Replace(strInput, "  ", " ")
            strInput = strInput.ToUpper
            Return strInput
        Catch ex As Exception
            Return strInput
        End Try

    End Function

    ''' <summary>
    ''' Returns the LC sort key, which is column 10 of the row. It returns "" for blank text and for
    ''' text whose first character is a digit. The DataTable lives only for this call.
    ''' </summary>
    Public Function addLCCallNumber(ByVal _subfield As String) As String
        addLCCallNumber = ""
        ' The columns are in the same order as the list that normalizedLC returns, because values
        ' are copied into the row by position.
        Dim tb As New DataTable
        tb.Columns.Add(New System.Data.DataColumn("call_number", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("initial_letters", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("class_number", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("decimal_number", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("cutter_1_letter", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("cutter_1_number", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("cutter_2_letter", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("cutter_2_number", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("the_trimmings", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("date_of_publication", GetType(String)))
        tb.Columns.Add(New System.Data.DataColumn("call_number_sort", GetType(String)))

        Dim rows As System.Data.DataRow
        Dim i As Integer


        _subfield = replaceText_LCCallNo(_subfield)
        If Trim(_subfield) = "" Then

        Else
            ' The blank test trims, but _subfield itself is not trimmed, so a leading space is
            ' treated as a non-digit and takes this path.
            If Not IsNumeric(_subfield.Substring(0, 1)) Then
                Try
                    i = 0
                    rows = tb.NewRow()
                    ' A parsed list has exactly eleven items and fills the row. The no-match list
                    ' from normalizedLC has fourteen items, so rows(11) throws and control moves
                    ' to the Catch.
                    For Each aa As Object In normalizedLC(_subfield)
                        Dim strTitData As String = CStr(aa)
                        rows(i) = strTitData
                        i = i + 1
                    Next

                    ' Like "" is true only for an empty string. In that case the cleaned input
                    ' stands in as the call number.
                    If rows(0).ToString Like "" Then
                        rows(0) = _subfield
                    End If

                    tb.Rows.Add(rows)
                Catch ex As Exception
                    ' After a failure a fresh row is built, so any partial copy is discarded. The
                    ' cleaned input then becomes both the call number and the returned sort key.
                    rows = tb.NewRow()

                    If rows(0).ToString Like "" Then
                        rows(0) = _subfield
                    End If

                    rows(10) = _subfield
                    tb.Rows.Add(rows)
                End Try

                addLCCallNumber = rows(10).ToString
            End If


        End If

    End Function

    ''' <summary>
    ''' Builds a DC sort key from the cleaned subfield. Blank text, and any exception inside the
    ''' Try, leave the result as "".
    ''' </summary>
    Public Function addDCCallNumber(ByVal _subfield As String) As String

        addDCCallNumber = ""
        Dim bot As New ArrayList
        Dim rows As New ArrayList
        Dim book As String = ""

        ' There are eleven slots in each list. More than eleven non-empty split pieces makes
        ' bot(i) throw, the outer Catch swallows it, and the result stays "".
        For i = 0 To 10
            bot.Add("")
            rows.Add("")
        Next

        book = ""
        _subfield = Trim(replaceText_LCCallNo(_subfield))
        Try
            If Trim(_subfield) = "" Then
            Else
                If Not IsNumeric(_subfield.Substring(0, 1)) Then
                    Dim regex As New Regex( _
                        "(\d*)\s*\.*\s*", _
                        RegexOptions.None)
                    Dim words() As String = regex.Split(_subfield)
                    Dim w As String
                    Dim i As Integer = 0
                    For Each w In words

                        If w = "" Then
                        Else
                            bot(i) = w
                            i = i + 1
                        End If

                    Next

                    For j = 0 To 8
                        Dim ww As String = bot(j).ToString
                        If ww = "" Then
                        Else
                            Select Case j
                                Case 0
                                    'Dewey Classification
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(0) = ww
                                    End If
                                Case 1
                                    'Decimal
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(1) = ww
                                    End If
                                Case 2
                                    'Book Number
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(2) = ww
                                    Else
                                        If ww.Length = 4 Then 'Dewey year
                                            rows(5) = ww
                                        Else
                                            rows(3) = ww
                                        End If
                                    End If

                                Case 3
                                    'Cutter
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(4) = ww
                                    Else
                                        rows(3) = ww
                                    End If
                                Case 4
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                    Else
                                        rows(5) = ww
                                    End If
                                Case 5
                                    'Year
                                    rows(5) = ww
                                Case 6
                                    'Book Edition
                                    rows(6) = ww
                                Case 7
                                    rows(7) = ww
                            End Select
                        End If
                    Next

                    book = rows(0).ToString & rows(1).ToString & rows(2).ToString & rows(3).ToString.PadLeft(10, "0"c) & rows(4).ToString & rows(5).ToString.PadLeft(10, "0"c) & rows(6).ToString


                Else

                    ' Regex.Split also returns what the capture group matched, so runs of digits
                    ' come back as entries of their own. Empty pieces are skipped, which packs the
                    ' remaining pieces in order into bot.
                    Dim regex As New Regex( _
            "(\d*)\s*\.*\s*", _
            RegexOptions.None)
                    Dim words() As String = regex.Split(_subfield)
                    Dim w As String
                    Dim i As Integer = 0
                    For Each w In words

                        If w = "" Then
                        Else
                            bot(i) = w
                            i = i + 1
                        End If

                    Next

                    ' Only the first nine pieces are looked at. Where each piece is stored depends
                    ' on both its position and whether it starts with a digit.
                    For j = 0 To 8
                        Dim ww As String = bot(j).ToString
                        If ww = "" Then
                        Else
                            Select Case j
                                Case 0
                                    'Dewey Classification
                                    If IsNumeric(ww.Substring(0, 1)) Then
                                        rows(0) = ww
                                    Else
                                    End If
                                ' A second piece made of digits is the decimal part in rows(1). A
                                ' second piece that starts with a letter is the book letter in
                                ' rows(2).
                                Case 1
                                    'Decimal
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(2) = ww
                                    Else
                                        rows(1) = ww
                                    End If
                                ' A third piece with letters goes to rows(2), or to rows(3) if
                                ' rows(2) is already taken. A digit piece in this position is
                                ' dropped.
                                Case 2
                                    'Book Number
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        If rows(2).ToString <> "" Then
                                            rows(3) = ww
                                        Else
                                            rows(2) = ww
                                        End If
                                    Else
                                    End If

                                Case 3
                                    'Cutter
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        ' Like "-" has no wildcards, so only a piece that is
                                        ' exactly "-" is stored in rows(3).
                                        If ww Like "-" Then
                                            rows(3) = ww
                                        Else
                                            rows(4) = ww
                                        End If

                                    Else
                                        rows(3) = ww
                                    End If

                                Case 4
                                    If Not IsNumeric(ww.Substring(0, 1)) Then
                                        rows(4) = ww
                                    Else
                                        rows(5) = ww
                                    End If

                                Case 5
                                    'Year
                                    rows(5) = ww
                                Case 6
                                    'Book Edition
                                    rows(6) = ww
                                Case 7
                                    rows(7) = ww
                            End Select
                        End If
                    Next

                    ' Class, then the decimal part padded right to ten digits, then the letter,
                    ' then the book number padded left to ten, then the next letter, then the year
                    ' padded left to ten, then the edition. For example, the pieces 823, 914, S,
                    ' 123 give "823" & "9140000000" & "S" & "0000000123" & "0000000000".
                    addDCCallNumber = rows(0).ToString & rows(1).ToString.PadRight(10, "0"c) & rows(2).ToString & rows(3).ToString.PadLeft(10, "0"c) & rows(4).ToString & rows(5).ToString.PadLeft(10, "0"c) & rows(6).ToString

                End If

            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Splits an LC call number into a list whose positions match the table columns. Position 10
    ''' holds the sort key built from positions 1 to 9.
    ''' </summary>
    Private Function normalizedLC(ByVal _input As String) As ArrayList

        Dim fields As New ArrayList

        Dim Rs As Match
        Dim Rlg As Integer
        Dim group As Group

        Dim regex As Regex
        Dim options As RegexOptions

        options = RegexOptions.None
        ' Groups: 1 letters, 2 class digits, 3 decimal digits, 4 and 5 first cutter letter and
        ' number, 6 and 7 second cutter letter and number, 8 the rest of the text.
        regex = New Regex("([A-Z]{1,3})\s*(\d+)\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
        Rs = regex.Match(_input)  '"PE#1365#B4P3#1995"

        ' A group count of one, meaning only the whole-match group, is the test for this pattern
        ' failing to match.
        If Rs.Groups.Count - 1 = 0 Then

            ' The fallback needs no class digits, and its leading letters may also be Thai
            ' consonants.
            regex = New Regex("([A-Zก-ฮ]{1,3})\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
            Rs = regex.Match(_input)  '"PE#1365#B4P3#1995"

            For Rlg = 0 To Rs.Groups.Count - 1
                group = Rs.Groups(Rlg)
                fields.Add(group.Value)
            Next

            ' Three extra blanks bring the list to eleven items so it lines up with the columns.
            fields.Add("")
            fields.Add("")
            fields.Add("")

            ' If both patterns fail, the list is 4 + 1 + 8 + 1 = 14 items long, with the input at
            ' index 4 and "Input" last.
            If Rs.Groups.Count - 1 = 0 Then
                fields.Add(_input)
                For Rlg = 0 To 7
                    fields.Add("")
                Next
                fields.Add("Input")
                Rlg = 0
            Else
                ' In this branch the slots shift down by one. Positions 5 and 6 are the letter and
                ' number that follow, 7 is the rest of the text, and 8 holds the year.
                If (fields(5).ToString <> "") And (fields(6).ToString = "") Then
                    fields(7) = fields(5).ToString & fields(7).ToString
                    fields(5) = ""
                End If

                If (fields(5).ToString = "") And (fields(6).ToString <> "") Then
                    fields(7) = fields(6).ToString & fields(7).ToString
                    fields(6) = ""
                End If

                ' The rest of the text loses its spaces. Five characters are split into one letter
                ' plus four, so "C1995" becomes "C" and "1995". Any other length above one moves
                ' whole to the next slot, and a single character stays where it is.
                If fields(7).ToString <> "" Then
                    fields(7) = fields(7).ToString.Replace(" ", "")
                    If fields(7).ToString.Length = 5 Then
                        fields(8) = fields(7).ToString.Substring(1)
                        fields(7) = fields(7).ToString.Substring(0, 1)
                    ElseIf fields(7).ToString.Length > 1 Then
                        fields(8) = fields(7)
                        fields(7) = ""
                    End If
                End If

                ' When the third group holds letters followed by digits and position 5 is empty,
                ' the values move right by one. This puts the cutter into the key's letter and
                ' number slots and leaves the decimal slot blank.
                If IsNumeric(fields(3)) = False Then
                    If (fields(3).ToString <> "") And (fields(4).ToString <> "") And (fields(5).ToString = "") Then
                        fields(5) = fields(4).ToString
                        fields(4) = fields(3).ToString
                        fields(3) = ""
                    End If
                Else

                End If


                Dim s As Char = " "c
                fields(10) = fields(1).ToString.PadRight(3, s) & fields(2).ToString.PadLeft(4, "0"c) & "." & fields(3).ToString.PadRight(4, "0"c) & fields(4).ToString.PadRight(2, s) & fields(5).ToString.PadRight(4, "0"c) & fields(6).ToString.PadRight(2, s) & fields(7).ToString.PadRight(4, "0"c) & fields(8).ToString.PadRight(2, s) & fields(9).ToString

                Rlg = 0
            End If

            Rlg = 0
        Else


            ' The primary pattern gives nine groups, and two blanks bring the list to eleven
            ' items.
            For Rlg = 0 To Rs.Groups.Count - 1
                group = Rs.Groups(Rlg)
                fields.Add(group.Value)
            Next

            fields.Add("")
            fields.Add("")

            ' A second cutter letter with no number, or a number with no letter, is moved to the
            ' front of the rest of the text.
            If (fields(6).ToString <> "") And (fields(7).ToString = "") Then
                fields(8) = fields(6).ToString & fields(8).ToString
                fields(6) = ""
            End If

            If (fields(6).ToString = "") And (fields(7).ToString <> "") Then
                fields(8) = fields(7).ToString & fields(8).ToString
                fields(7) = ""
            End If

            If fields(8).ToString <> "" Then
                fields(8) = fields(8).ToString.Replace(" ", "")
                If fields(8).ToString.Length = 5 Then
                    fields(9) = fields(8).ToString.Substring(1)
                    fields(8) = fields(8).ToString.Substring(0, 1)

                ElseIf fields(8).ToString.Length > 1 Then
                    fields(9) = fields(8)
                    fields(8) = ""
                End If
            End If

            ' Letters are padded to 3 with spaces and the class to 4 with leading zeros. Decimal
            ' and cutter numbers are padded right with zeros, so they sort as fractions. For
            ' example, "PE1365 .B4 P3 1995" gives "PE 1365.0000B 4000P 3000  1995".
            Dim s As Char = " "c
            fields(10) = fields(1).ToString.PadRight(3, s) & fields(2).ToString.PadLeft(4, "0"c) & "." & fields(3).ToString.PadRight(4, "0"c) & fields(4).ToString.PadRight(2, s) & fields(5).ToString.PadRight(4, "0"c) & fields(6).ToString.PadRight(2, s) & fields(7).ToString.PadRight(4, "0"c) & fields(8).ToString.PadRight(2, s) & fields(9).ToString

            Rlg = 0

        End If

        Return fields

    End Function

    ''' <summary>
    ''' Builds a DC key from space-separated tokens. Token 0 is the class and token 1 the decimal
    ''' part, with dots removed. Token 2 is appended as it is, and later tokens are ignored.
    ''' </summary>
    Private Function normalizedDC(ByVal _input As String) As String

        normalizedDC = ""
        Dim _class_number2 As String = ""
        Dim _call_number As String = ""
        Dim _initial_letters As String = ""
        Dim _decimal_number As String = ""

        _call_number = _input

        Try
            If _call_number <> "" Then

                Dim arr As String() = Me.SplitWords2(_call_number)
                _initial_letters = arr(0)

                If arr.Length > 1 Then
                    _decimal_number = arr(1)
                End If

                If arr.Length > 2 Then
                    If arr(2) <> "" Then
                        _class_number2 = arr(2)
                    End If
                End If

                _initial_letters = Replace(_initial_letters, ".", "")

                If _decimal_number <> "" Then
                    _decimal_number = Replace(_decimal_number, ".", "")
                    Dim numPos As Integer = 0
                    Dim numPosOld As Integer = 0
                    Dim vcn3 As String = ""
                    ' Five zeros are inserted each time the text switches between digits and
                    ' non-digits. numPosOld starts as non-digit, so a leading digit also gets
                    ' them. Example: "3S" becomes "000003" and then "00000300000S".
                    For j = 0 To _decimal_number.Length - 1
                        If IsNumeric(_decimal_number.Substring(j, 1)) Then
                            numPos = 1
                        Else
                            numPos = 0
                        End If

                        If numPos = numPosOld Then
                            vcn3 = vcn3 & _decimal_number.Substring(j, 1)
                        Else
                            vcn3 = vcn3.PadRight(vcn3.Length + 5, "0"c) & _decimal_number.Substring(j, 1)
                            numPosOld = numPos
                        End If
                    Next
                    ' The encoded part is padded to 20 characters before the third token is
                    ' appended.
                    _decimal_number = vcn3.PadRight(20, "0"c) & _class_number2
                Else

                End If


                normalizedDC = _initial_letters.PadRight(20, "0"c) & _decimal_number
            Else
                normalizedDC = _input
            End If

        Catch ex As Exception
            normalizedDC = _input
        End Try
    End Function

    ''' <summary>
    ''' Consecutive spaces give empty entries, so a double space leaves an empty token where
    ''' normalizedDC expects the decimal part.
    ''' </summary>
    Private Function SplitWords2(ByVal s As String) As String()
        Return s.Split(New Char() {" "c})
    End Function

End Class

''' <summary>
''' Orders ControlFieldImpl items by tag, so that numeric tags sort by value.
''' </summary>
Public Class cfCompare
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim cf1 As String
        Dim cf2 As String

        ' If either tag is Nothing, the two items are reported as equal. CType throws if an item
        ' is not a ControlFieldImpl.
        If CType(x, ControlFieldImpl).getTag Is Nothing Then
            Return 0
        ElseIf CType(y, ControlFieldImpl).getTag Is Nothing Then
            Return 0
        End If

        ' An empty tag is compared as "999"; the field itself is not changed.
        Dim tx As String = CType(x, ControlFieldImpl).getTag
        If tx = "" Then
            tx = "999"
        End If

        Dim ty As String = CType(y, ControlFieldImpl).getTag
        If ty = "" Then
            ty = "999"
        End If

        ' The key is the three-digit form followed by the tag, e.g. "5" gives "0055". A
        ' non-numeric tag makes CInt throw out of the comparison.
        cf1 = Format(CInt(tx), "000") & tx
        cf2 = Format(CInt(ty), "000") & ty
        ' Zero-padding sorts "9" ("0099") before "10" ("01010"). Appending the raw tag keeps "5"
        ' ("0055") and "005" ("005005") distinct, with "005" sorting first.
        Return (cf1).CompareTo(cf2)
    End Function

End Class
