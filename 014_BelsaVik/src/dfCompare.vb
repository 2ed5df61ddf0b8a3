Imports System

Public Class dfCompare
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As [Object], ByVal y As [Object]) As Integer _
           Implements System.Collections.IComparer.Compare

        ' A Nothing tag on either side makes the pair compare equal.
        If CType(x, MARC4VB.MARC.impl.DataFieldImpl).getTag() Is Nothing Then
            Return 0
        ElseIf CType(y, MARC4VB.MARC.impl.DataFieldImpl).getTag() Is Nothing Then
            Return 0
        End If

        ' An empty tag is compared as "999"; the field itself is not changed.
        Dim tx As String = CType(x, MARC4VB.MARC.impl.DataFieldImpl).getTag()
        If tx = "" Then
            tx = "999"
        End If

        Dim ty As String = CType(y, MARC4VB.MARC.impl.DataFieldImpl).getTag()
        If ty = "" Then
            ty = "999"
        End If

        ' Builds each key from the three-digit number plus the tag, e.g. "45" gives "04545". CInt
        ' throws on a tag that is not numeric.
        Dim sx As String = Format(CInt(tx), "000") + tx
        Dim sy As String = Format(CInt(ty), "000") + ty

        Return sx.CompareTo(sy)

    End Function

End Class
