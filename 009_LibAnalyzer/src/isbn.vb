' Cleans raw ISBN text, converts between 10- and 13-digit ISBN forms, and validates check digits.
' formatISBN cuts a raw value down to its leading alphanumeric run. The converters rebuild the
' check digit for the other form. CheckDigit picks the 10- or 13-digit verifier by trimmed length.
' Every member is shared and keeps no state.
Imports System.Text.RegularExpressions

''' <summary>
''' 取出合理的ISBN
''' </summary>
Public Class Isbn

    ''' <summary>
    ''' 將ISBN正規化
    ''' </summary>
    Public Shared Function formatISBN(ByVal src As String) As String
        Dim tmp As String = src
        ' Everything from the first (, {, [ or ? onward is dropped, so "978-0-306 (pbk.)" becomes
        ' "9780306" after the next step.
        tmp = Regex.Split(tmp, "[\(\{\[\?]")(0)
        tmp = Regex.Replace(tmp, "[\p{P}\p{S}\s]", "")
        tmp = Regex.Split(tmp, "[^A-Za-z0-9]")(0)
        Return tmp
    End Function

    ''' <summary>
    ''' Check Digit http://www.isbn-international.org/en/download/ISBN_Users_Manual_6th_Edition-Chap_3_rev_2005.pdf P.50
    ''' </summary>
    Public Shared Function convert13to10(ByRef s As String) As String
        Dim i As Integer
        Dim ISBN10 As String
        Dim LoopCount As Integer

        ' Setting the result first makes each early Exit Function return the input unchanged.
        convert13to10 = s
        If s.Length <> 13 OrElse Not s.StartsWith("978") Then Exit Function
        ISBN10 = Mid(s, 4, 9)
        If Not Regex.IsMatch(ISBN10, "^[0-9]{9}$") Then Exit Function
        i = 0

        ' Digits 1 to 9 get weights 10 down to 2; for 030640615 the sum is 130, and 130 Mod 11 is
        ' 9, so the loop below picks 2.
        For LoopCount = 10 To 2 Step -1
            i = i + (LoopCount * (Convert.ToInt32(Mid(ISBN10, 10 - LoopCount + 1, 1))))
        Next LoopCount
        If ((i Mod 11) = 0) Then
            convert13to10 = ISBN10 + "0"
            Exit Function
        End If
        For LoopCount = 1 To 10
            If ((i + LoopCount) Mod 11) = 0 Then Exit For
        Next LoopCount
        ' Only a needed digit of 10 reaches this point, and it is written as X.
        If LoopCount = 10 Then
            convert13to10 = ISBN10 + "X"
        Else
            convert13to10 = ISBN10 + LoopCount.ToString
        End If
    End Function

    ''' <summary>
    ''' Check Digit http://www.isbn-international.org/en/download/ISBN_Users_Manual_6th_Edition-Chap_3_rev_2005.pdf P.53
    ''' </summary>
    Public Shared Function convert10to13(ByRef s As String) As String
        Dim i As Integer
        Dim isbn13 As String
        Dim Loop_Counter As Integer


        convert10to13 = s
        If s.Length <> 10 Then Exit Function
        If Not IsNumeric(Mid(s, 1, 9)) Then Exit Function

        ' The old check digit is discarded and a new one is computed for the 978 prefix.
        isbn13 = "978" + Mid(s, 1, 9)

        ' 30 is the weighted sum of the prefix 9 and 7 (9×1 + 7×3). Each pass adds one digit once
        ' and the next times 3, so 978030640615 totals 93 and gets check digit 7.
        i = 30

        For Loop_Counter = 4 To 12 Step 2
            i = i + (Convert.ToInt32(Mid(isbn13, Loop_Counter - 1, 1)) + ((Convert.ToInt32(Mid(isbn13, Loop_Counter, 1))) * 3))
        Next

        convert10to13 = isbn13 + ((10 - (i Mod 10)) Mod 10).ToString
    End Function

    ''' <summary>
    ''' 檢查 ISBN
    ''' </summary>
    Public Shared Function CheckDigit(ByVal code As String) As Boolean
        code = code.Trim
        If code.Trim.Length = 10 Then
            Return CheckDigit10(code)
        ElseIf code.Trim.Length = 13 Then
            Return CheckDigit13(code)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 檢查 10 碼 ISBN
    ''' </summary>
    Private Shared Function CheckDigit10(ByVal code As String) As Boolean
        '大於 10 碼或小於 10 碼傳回 False

        If code.Length <> 10 OrElse Not IsNumeric(Mid(code, 1, 9)) Then Return False

        ' An X in either case stands for 10.
        Dim ISBN尾 As Integer = If(Last(code).ToString.ToUpper = "X", 10, Val(Last(code)))
        Dim i As Integer = 0
        For x = 0 To 8
            i += Val(code.Chars(x)) * (10 - (x))
        Next

        Dim c As Integer = i Mod 11
        Dim e As Integer = (11 - c)
        e = e Mod 11

        Return ISBN尾 = e
    End Function

    ''' <summary>
    ''' 檢查 13 碼 ISBN
    ''' </summary>
    Private Shared Function CheckDigit13(ByVal code As String) As Boolean
        '大於 13 碼或小於 13 碼傳回 False
        If code.Length <> 13 OrElse Not IsNumeric(Mid(code, 1, 12)) Then Return False

        Dim ISBN尾 As Integer = Val(Last(code))
        Dim i As Integer = 0
        For x = 0 To 11
            ' Even indexes weigh 1 and odd ones weigh 3.
            i += Val(code.Chars(x)) * If((x Mod 2) = 0, 1, 3)
        Next

        Dim c As Integer = i Mod 10
        Dim e As Integer = (10 - c)
        e = e Mod 10

        Return ISBN尾 = e
    End Function
End Class
