' Builds fixed-width keys from call-number strings so that plain string comparison can order them.
' normalizedLC parses a layout of class letters, class number, decimal part and cutters with
' regular expressions. It then moves the captured pieces between slots of an ArrayList and pads
' each slot to a set width. normalizedDC instead splits on spaces, strips dots and zero-pads a
' leading token and the token after it. Both are shared functions that keep no state between
' calls.
Imports System.Text.RegularExpressions
Namespace IndexSolr
Friend Class CallNoFormat

    ''' <summary>
    ''' Slots in lst follow the regex groups: 0 is the whole match, then class letters, class
    ''' number, decimal, first cutter letters and digits, second letters and digits, and the
    ''' remaining text, plus two blank slots; slot 10 ends up holding the key. Example: QA76.73 .J38
    ''' 2005 becomes "QA 0076.7300J 3800  0000  2005".
    ''' </summary>
    Public Shared Function normalizedLC(_input As String) As String
        Dim lst As New ArrayList
        Dim i As Integer
        ' Upper-casing first lets lowercase input match the A-Z classes in both patterns.
        _input = _input.ToUpper
        Dim match As Match
        Dim options As RegexOptions = System.Text.RegularExpressions.RegexOptions.None
        Dim regex As Regex = New Regex("([A-Z]{1,3})\s*(\d+)\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
        match = regex.Match(_input)
        ' A failed .NET Match exposes a single group, so Count - 1 = 0 means the primary pattern
        ' found no 1-3 Latin letters followed by digits; the fallback also accepts Thai consonants
        ' ก-ฮ and makes the number optional.
        If (match.Groups.Count - 1) = 0 Then
            Dim regex1 As Regex = New Regex("([A-Zก-ฮ]{1,3})\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
            Dim match1 As Match = regex1.Match(_input)
            For i = 0 To match1.Groups.Count - 1
                Dim group As Group = match1.Groups(i)
                lst.Add(group.Value)
            Next
            ' The fallback pattern has one group fewer, so three blanks, not two, are needed to
            ' bring slot 10 into range.
            lst.Add("")
            lst.Add("")
            lst.Add("")
            ' When the fallback also fails, lst holds blanks with the raw input at slot 4, so slot
            ' 10 is blank and an empty string is returned.
            If (match1.Groups.Count - 1) = 0 Then
                lst.Add(_input)
                For i = 0 To 7
                    lst.Add("")
                Next
                lst.Add("Input")
                i = 0
            Else
                If lst(5).ToString <> "" And lst(6).ToString = "" Then
                    lst(7) = lst(5).ToString & lst(7).ToString
                    lst(5) = ""
                End If
                If lst(5).ToString = "" And lst(6).ToString <> "" Then
                    lst(7) = lst(6).ToString & lst(7).ToString
                    lst(6) = ""
                End If
                If lst(7).ToString <> "" Then
                    lst(7) = lst(7).ToString.Replace(" ", "") '7
                    If lst(7).ToString.Length = 5 Then
                        lst(8) = lst(7).ToString.Substring(1)
                        lst(7) = lst(7).ToString.Substring(0, 1)
                    Else
                        If lst(7).ToString.Length > 1 Then
                            lst(8) = lst(7) '8
                            lst(7) = "" '7
                        End If
                    End If
                End If
                ' Letters captured where the decimal belongs are moved one slot right into the
                ' cutter-letter position, but only when slot 5 is free to receive the digits.
                If Not (IsNumeric(lst(3))) Then
                    If lst(3).ToString <> "" And lst(4).ToString <> "" And lst(5).ToString = "" Then
                        lst(5) = lst(4).ToString
                        lst(4) = lst(3).ToString
                        lst(3) = ""
                    End If
                Else
                End If
                lst(10) = lst(1).ToString.PadRight(3, " ") & lst(2).ToString.PadLeft(4, "0") & "." & lst(3).ToString.PadRight(4, "0") & lst(4).ToString.PadRight(2, " ") & lst(5).ToString.PadRight(4, "0") & lst(6).ToString.PadRight(2, " ") & lst(7).ToString.PadRight(4, "0") & lst(8).ToString.PadRight(2, " ") & lst(9).ToString
                i = 0
            End If
            i = 0
        Else
            For i = 0 To match.Groups.Count - 1
                Dim group As Group = match.Groups(i)
                lst.Add(group.Value)
            Next
            lst.Add("")
            lst.Add("")
            ' A lone second-cutter letter or lone digits are folded into the trailing text:
            ' QA76.73 .J38 C 2005 captures C with no digits, so slot 8 becomes C2005.
            If lst(6).ToString <> "" And lst(7).ToString = "" Then
                lst(8) = lst(6).ToString & lst(8).ToString
                lst(6) = ""
            End If
            If lst(6).ToString = "" And lst(7).ToString <> "" Then
                lst(8) = lst(7).ToString & lst(8).ToString
                lst(7) = ""
            End If
            If lst(8).ToString <> "" Then
                lst(8) = lst(8).ToString.Replace(" ", "")
                ' A five-character remainder is read as one letter plus four digits, so C2005
                ' splits into C (slot 8) and 2005 (slot 9); any other length above one moves whole
                ' into slot 9, e.g. 2005 alone.
                If lst(8).ToString.Length = 5 Then
                    lst(9) = lst(8).ToString.Substring(1)
                    lst(8) = lst(8).ToString.Substring(0, 1)
                Else
                    If lst(8).ToString.Length > 1 Then
                        lst(9) = lst(8)
                        lst(8) = ""
                    End If
                End If
            End If
            Dim [char] As Char = " "
            ' Class letters are space-padded to 3 and the class number zero-padded on the left to
            ' 4, followed by alternating 4-digit zero-padded and 2-letter space-padded fields.
            ' PadRight and PadLeft never truncate, so a longer piece lengthens the key and shifts
            ' every later field.
            lst(10) = lst(1).ToString.PadRight(3, [char]) & lst(2).ToString.PadLeft(4, "0") & "." & lst(3).ToString.PadRight(4, "0") & lst(4).ToString.PadRight(2, [char]) & lst(5).ToString.PadRight(4, "0") & lst(6).ToString.PadRight(2, [char]) & lst(7).ToString.PadRight(4, "0") & lst(8).ToString.PadRight(2, [char]) & lst(9).ToString
            i = 0
        End If

        Return lst(10).ToString
    End Function
    ''' <summary>
    ''' Uses at most three space-separated tokens and drops any beyond the third. Example: 813.54
    ''' C38 gives 81354 zero-padded to 20 characters, then C0000038 zero-padded to 20.
    ''' </summary>
    Public Shared Function normalizedDC(_input As String) As String
        Dim norlcn As String
        Dim lcrest As String
        Dim lcn As String
        Dim us1 As String
        Dim us2 As String
        Dim callUS() As String
        Dim flagNumber As Integer
        Dim flagChar As Integer
        Dim str2 As String
        Dim i As Integer

        norlcn = ""
        lcrest = ""
        lcn = ""
        us1 = ""
        us2 = ""

        lcn = _input

        ' Any exception, like an empty input, returns the input unchanged.
        Try
            If lcn <> "" Then
                ' Consecutive spaces produce empty tokens, so for 813.54  C38 the second token is
                ' empty and only the first token is padded.
                callUS = SplitWords2(lcn)
                us1 = callUS(0)

                If callUS.Length > 1 Then
                    us2 = callUS(1)
                End If
                If callUS.Length > 2 Then
                    If callUS(2) <> "" Then lcrest = callUS(2)
                End If

                us1 = Replace(us1, ".", "", 1, -1, CompareMethod.Binary)

                If us2 <> "" Then
                    us2 = Replace(us2, ".", "", 1, -1, CompareMethod.Binary)

                    flagNumber = 0
                    flagChar = 0
                    str2 = ""

                    ' Each switch between digit and non-digit characters inserts five zeros.
                    ' flagChar starts at 0 (non-digit), so a token starting with a digit also gets
                    ' five leading zeros: 38 becomes 0000038.
                    For i = 0 To us2.Length - 1
                        If IsNumeric(us2.Substring(i, 1)) Then
                            flagNumber = 1
                        Else
                            flagNumber = 0
                        End If
                        If flagNumber = flagChar Then
                            str2 = str2 & us2.Substring(i, 1)
                        Else
                            str2 = str2.PadRight(str2.Length + 5, "0") & us2.Substring(i, 1)
                            flagChar = flagNumber
                        End If
                    Next
                    ' The third token is appended as is, without dots removed or padding.
                    us2 = str2.PadRight(20, "0") & lcrest
                Else
                End If
                ' A first token longer than 20 characters is kept whole, which shifts everything
                ' after it.
                norlcn = us1.PadRight(20, "0") & us2
            Else
                norlcn = _input
            End If
        Catch _ex As Exception
            norlcn = _input
        End Try
        Return norlcn
    End Function
    Public Shared Function SplitWords2(ByVal s As String) As String()
        ' Splits on one space character and keeps the empty entries that runs of spaces produce.
        Return s.Split(New Char() {" "c})
    End Function

End Class
End Namespace
