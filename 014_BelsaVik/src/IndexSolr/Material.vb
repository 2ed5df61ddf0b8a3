' Maps the MARC leader's record type and bibliographic level characters, as insertOpac passes
' them, to a MaterialType.
Imports System.Text.RegularExpressions

Namespace IndexSolr
Friend Module Material
    Public Function getMatType(ByVal leader06 As String, ByVal leader07 As String) As MaterialType
        Dim result As MaterialType = MaterialType.Unknown

        ' Each IsMatch tests whether the string contains any listed letter, ignoring case, and the
        ' first branch that matches wins. Type "a" becomes Book for levels a, c, d and m, and
        ' Serial for b, i and s. Any other combination, including empty input, stays Unknown.
        ' Example: leader06 "a" with leader07 "s" gives Serial.
        If Regex.IsMatch(leader06, "[cdij]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Music
        ElseIf Regex.IsMatch(leader06, "[ef]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Map
        ElseIf Regex.IsMatch(leader06, "[gkor]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Visual
        ElseIf Regex.IsMatch(leader06, "[m]", RegexOptions.IgnoreCase) Then
            result = MaterialType.ComputerFile
        ElseIf Regex.IsMatch(leader06, "[p]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Mixed
        ElseIf Regex.IsMatch(leader06, "[t]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Book
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso _
        Regex.IsMatch(leader07, "[acdm]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Book
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso _
        Regex.IsMatch(leader07, "[bis]", RegexOptions.IgnoreCase) Then
            result = MaterialType.Serial
        End If

        Return result
    End Function
End Module
End Namespace
