''' <summary>
''' Classifies, converts and checks ISBN and ISSN strings through shared functions that keep no
''' state. IsISBN and IsISSN look only at the trimmed length and, for 13 characters, the
''' three-character prefix, so they sort a string into a kind without validating its digits. Verify
''' strips hyphens and recomputes the check character. It uses descending weights modulo 11 for 8-
''' and 10-character codes, and alternating weights of 1 and 3 modulo 10 for 13-character codes.
''' ISBN13to10 rebuilds a 10-character ISBN from the nine digits inside a 13-digit one.
''' </summary>
Public Class ISBN_ISSN
    Public Shared Function IsISBN(ByVal isbn As String) As Boolean
        ' Only the length and the prefix are tested, so any ten characters, "ABCDEFGHIJ" included,
        ' count as an ISBN. Checking the digits is left to Verify.
        Select Case Len(Trim(isbn))
            Case 10
                Return True
            Case 13
                Dim head As String = Mid(isbn, 1, 3)
                If head = "978" Or head = "979" Then
                    Return True
                Else
                    Return False
                End If
            Case Else
                Return False
        End Select
    End Function
    Public Shared Function IsISSN(ByVal issn As String) As Boolean
        ' The same test as IsISBN: eight characters, or thirteen starting with 977.
        Select Case Len(Trim(issn))
            Case 8
                Return True
            Case 13
                Dim head As String = Mid(issn, 1, 3)
                If head = "977" Then
                    Return True
                Else
                    Return False
                End If
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Example: 9780306406157 yields the nine digits 030640615. Weighted 10 down to 2, they sum to
    ''' 130, and 130 Mod 11 is 9. 11 - 9 = 2, so the result is 0306406152. Input that is not exactly
    ''' 13 characters, or that has a non-digit among the nine, comes back unchanged.
    ''' </summary>
    Public Shared Function ISBN13to10(ByVal isbn As String) As String
        Dim isbn10 As String
        Dim d2 As Integer
        Dim isbn9 As String
        Dim t() As Char
        Dim i, sum1, sum2, x As Integer
        sum1 = 0
        x = 10

        If Len(isbn) = 13 Then

            isbn9 = Mid(isbn, 4, 9)
            t = isbn9.ToCharArray()
            For i = 0 To t.Length - 1
                If t(i) < "0"c OrElse t(i) > "9"c Then
                    Return isbn
                End If
                sum1 = sum1 + x * CType(t(i).ToString(), Integer)
                x = x - 1
            Next
            d2 = sum1 Mod 11
            sum2 = 11 - d2
            ' A remainder of 0 gives 11, written as check digit 0. A remainder of 1 gives 10,
            ' written as X.
            If sum2 = 11 Then
                isbn10 = isbn9 + "0"
            ElseIf sum2 >= 10 Then
                isbn10 = isbn9 + "X"
            Else
                isbn10 = isbn9 + sum2.ToString()
            End If
            Return isbn10
        Else
            Return isbn
        End If

    End Function
    Public Shared Function Verify(ByVal code As String) As Boolean
        Try
            Dim codeLen, t As Integer
            Dim a(15) As String
            Dim i As Integer
            Dim f As String = ""
            Dim checknum As Integer
            Dim x As Integer
            Dim head As String
            Dim i1 As Integer = 0
            Dim j1 As Integer
            Dim invalid As Integer = 0
            ' Hyphens are removed first, so 0-306-40615-2 is checked as 0306406152.
            code = Replace(code, "-", "")
            codeLen = Len(code)
            x = codeLen
            If codeLen <> 8 And codeLen <> 10 And codeLen <> 13 Then
                Return False
            End If
            If codeLen = 13 Then
                head = Mid(code, 1, 3)
                If head <> "978" And head <> "979" And head <> "977" Then
                    Return False
                End If
            End If
            ' Every character except the last must be numeric, or invalid is set and the loop
            ' ends. The last character is only kept in f as the check character. For 13-character
            ' codes, digits at even positions add into i1 and those at odd positions into j1.
            ' Shorter codes add each digit times a weight that falls from the length (10 or 8) to
            ' 2.
            For i = 1 To codeLen
                a(i) = Mid(code, i, 1)
                f = a(i)
                If i < codeLen Then
                    If IsNumeric(f) Then
                        If codeLen = 13 Then
                            If i Mod 2 = 0 Then
                                i1 = i1 + CInt(f)
                            Else
                                j1 = j1 + CInt(f)
                            End If
                        Else
                            i1 = i1 + CInt(f) * x
                            x = x - 1
                        End If

                    Else
                        invalid = 1
                        Exit For
                    End If
                End If
            Next
            ' Example: for 9780306406157, i1 = 22 and j1 = 27, so t = 22 * 3 + 27 = 93. 10 - 3 =
            ' 7, which matches the last digit. For 0306406152 the weighted sum is 130, and 11 -
            ' 130 Mod 11 = 2. A sum that divides evenly gives a check value of 0.
            If codeLen = 13 Then
                t = i1 * 3 + j1
                j1 = t Mod 10
                If j1 > 0 Then
                    t = 10 - t Mod 10
                Else
                    t = t Mod 10
                End If
                checknum = t
            Else
                j1 = i1 Mod 11
                If j1 > 0 Then
                    t = 11 - i1 Mod 11
                Else
                    t = i1 Mod 11
                End If
                checknum = t
            End If

            ' A final X in either case stands for 10, which matches a modulo-11 result of 10. Any
            ' other letter fails the text comparison.
            If UCase(f) = "X" Then
                f = "10"
            End If
            If invalid = 0 Then
                If checknum.ToString = f Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception becomes False rather than reaching the caller.
            Return False
        End Try
    End Function
End Class
