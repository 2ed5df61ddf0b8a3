' Classifies a record as a MaterialType from two leader code strings by testing leader06, then
' leader07 where needed, against case-insensitive character classes in a fixed order; the first
' branch that matches wins.
Namespace IndexApp
Module Material
    Public Function getMatType(ByVal leader06 As String, ByVal leader07 As String) As MaterialType
        ' Stays Unknown when no branch matches, for example leader06 'z', or leader06 'a' with
        ' leader07 'x'.
        Dim ret As MaterialType = MaterialType.Unknown

        ' IsMatch finds a class anywhere in the string, so a longer value such as 'ac' is taken as
        ' Music by this first test before its 'a' is considered. An 'a' is resolved only through
        ' leader07: 'a', 'c', 'd' or 'm' gives Book and 'b', 'i' or 's' gives Serial.
        If System.Text.RegularExpressions.Regex.IsMatch(leader06, "[cdij]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'music
            ret = MaterialType.Music
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[ef]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'map 
            ret = MaterialType.Map
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[gkor]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'visual
            ret = MaterialType.Visual
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[m]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'computer file
            ret = MaterialType.ComputerFile
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[p]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'mixed
            ret = MaterialType.Mixed
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[t]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'book
            ret = MaterialType.Book
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[a]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True AndAlso _
                System.Text.RegularExpressions.Regex.IsMatch(leader07, "[acdm]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'book
            ret = MaterialType.Book
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(leader06, "[a]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True AndAlso _
                System.Text.RegularExpressions.Regex.IsMatch(leader07, "[bis]", Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            'serial
            ret = MaterialType.Serial
        End If

        Return ret
    End Function
End Module
End Namespace
