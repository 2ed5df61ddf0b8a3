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

        ' Rewrites the field itself, so sorting permanently changes an empty tag to "999".
        If CType(x, MARC4VB.MARC.impl.DataFieldImpl).getTag() = "" Then
            CType(x, MARC4VB.MARC.impl.DataFieldImpl).setTag("999")
        End If

        If CType(y, MARC4VB.MARC.impl.DataFieldImpl).getTag() = "" Then
            CType(y, MARC4VB.MARC.impl.DataFieldImpl).setTag("999")
        End If

        ' Builds each key from the tag plus its three-digit number, e.g. "45" gives "45045". CInt
        ' throws on a tag that is not numeric.
        Dim sx As String = CType(x, MARC4VB.MARC.impl.DataFieldImpl).getTag() + Format(CInt(CType(x, MARC4VB.MARC.impl.DataFieldImpl).getTag()), "000")
        Dim sy As String = CType(y, MARC4VB.MARC.impl.DataFieldImpl).getTag() + Format(CInt(CType(y, MARC4VB.MARC.impl.DataFieldImpl).getTag()), "000")

        Return sx.CompareTo(sy)

    End Function

End Class
