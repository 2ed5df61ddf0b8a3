Imports System.Text.RegularExpressions

Namespace IndexApp

Class IsnFormat
    ''' <summary>
    ''' Just remove everything except A-Z, a-z, 0-9, and punctuation and then stops at ( [ { 
    ''' </summary>
    ''' <param name="src"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Format(ByVal src As String) As String
        ' Example: "0-306-40615-2 (pbk.)" gives "0306406152".
        Dim out As String = src
        'strip out ( [ {
        out = Regex.Split(out, "[\(\{\[\?]")(0)
        'remove punctuation, symbols and whitespace
        out = Regex.Replace(out, "[\p{P}\p{S}\s]", "")
        'strip out other characters
        out = Regex.Split(out, "[^A-Za-z0-9]")(0)
        Return out
    End Function

    ''' <summary>
    ''' Only the length and the 978 prefix are checked; characters 4 to 12 must be digits or Convert.ToInt32 throws.
    ''' Example 9780306406157: weighted sum 130, check 2, result 0306406152.
    ''' </summary>
    Friend Shared Function convert13to10(ByRef s As String) As String
        If s.Length <> 13 OrElse Mid(s, 1, 3) <> "978" Then
            Return s
        End If
        '1) drop its 978 prefix
        '2) take its next 9 digits
        '3) apply modulo 11 algorithm 
        '   (Modulo 11 algorithm gives you the ISBN-10 check digit)
        Dim t1 As String = Mid(s, 4, 9)
        Dim sum As Integer = 0
        For N As Integer = 10 To 2 Step -1
            sum += N * Convert.ToInt32(Mid(t1, 11 - N, 1))
        Next
        If sum Mod 11 = 0 Then
            Return t1 & "0"
        Else
            ' x ends as 11 minus sum Mod 11, so 1 to 10; 10 is written as X.
            Dim x As Integer = 1
            While (sum + x) Mod 11 <> 0
                x += 1
            End While
            If x = 10 Then
                Return t1 & "X"
            Else
                Return t1 & x.ToString()
            End If
        End If
    End Function

    Friend Shared Function convert10to13(ByRef s As String) As String
        If s.Length <> 10 Then
            Return s
        End If
        If Not IsNumeric(Mid(s, 1, 9)) Then
            Return s
        End If

        '1) take its 978 prefix
        '2) take its next 9 digits
        '3) apply modulo 10 algorithm 
        '   (Modulo 10 algorithm gives you the ISBN-13 check digit)
        Dim t1 As String = "978" & Mid(s, 1, 9)
        ' 30 covers the prefix digits 9 and 7, weighted 1 and 3; the loop weights odd positions 1
        ' and even ones 3.
        Dim sum As Integer = 30
        For N As Integer = 4 To 12 Step 2
            sum += Convert.ToInt32(Mid(t1, N - 1, 1)) + 3 * Convert.ToInt32(Mid(t1, N, 1))
        Next
        ' The outer Mod turns 10 into 0. Example 0306406152: sum 93, check 7.
        Return t1 & ((10 - sum Mod 10) Mod 10).ToString()
    End Function
End Class
End Namespace
