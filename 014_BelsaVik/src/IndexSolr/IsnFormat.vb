Namespace IndexSolr
Friend Class IsnFormat
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Keeps only the leading identifier. Text from the first "(", "{", "[" or "?" onward is
    ''' dropped. Punctuation, symbols and spaces are then removed, and anything after the first
    ''' character that is not an ASCII letter or digit is cut off.
    ''' </summary>
    Friend Shared Function Format(ByVal src As String) As String
        Dim dst As String = src

        'resolve the unimportant parts
        dst = System.Text.RegularExpressions.Regex.Split(dst, "[\(\{\[\?]")(0)

        'remove all unimportant chars
        dst = System.Text.RegularExpressions.Regex.Replace(dst, "[\p{P}\p{S}\s]", "")

        'if it contains "X", it has to be at the last position
        dst = System.Text.RegularExpressions.Regex.Split(dst, "[^A-Za-z0-9]")(0)

        Return dst
    End Function

    ''' <summary>
    ''' Drops the 978 prefix and the old check digit, then weights the nine remaining digits
    ''' from 10 down to 2. Example: 9780306406157 gives sum 130, and 130 mod 11 = 9, so the check
    ''' digit is 2 and the result is 0306406152. A check digit of 10 is written as "X". Any other
    ''' length or prefix is returned unchanged.
    ''' </summary>
    Friend Shared Function convert13to10(ByRef s As String) As String
        If s.Length <> 13 OrElse Mid(s, 1, 3) <> "978" Then Return s

        Dim result As String = Mid(s, 4, 9)
        Dim sum As Integer = 0, checkdigit As Integer
        For i = 10 To 2 Step -1
            sum += i * Convert.ToInt32(Mid(result, 10 - (i - 1), 1))
        Next

        Select Case sum Mod 11
            Case 0
                Return result & "0"
            Case Else
                checkdigit = 1
                Do While 0 <> (sum + checkdigit) Mod 11
                    checkdigit += 1
                Loop

                If checkdigit = 10 Then
                    Return result & "X"
                Else
                    Return result & checkdigit.ToString
                End If
        End Select
    End Function

    ''' <summary>
    ''' Prefixes 978 and weights the digits alternately 1 and 3; the sum starts at 30, which covers
    ''' the 9 and the 7. Example: 0306406152 sums to 93, giving check digit 7 and the result
    ''' 9780306406157. The old tenth character is never read.
    ''' </summary>
    Friend Shared Function convert10to13(ByRef s As String) As String
        If s.Length <> 10 Then Return s
        If Not IsNumeric(Mid(s, 1, 9)) Then Return s

        Dim result As String = "978" & Mid(s, 1, 9)
        Dim sum As Integer = 30, i As Integer
        For i = 4 To 12 Step 2
            sum += Convert.ToInt32(Mid(result, i - 1, 1)) + 3 * Convert.ToInt32(Mid(result, i, 1))
        Next

        Return result & ((10 - sum Mod 10) Mod 10).ToString
    End Function
End Class
End Namespace
