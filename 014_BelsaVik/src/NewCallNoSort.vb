Imports System.Text.RegularExpressions

Namespace NewCallNoSort
    ''' <summary>
    ''' Shelf-order sort keys for LC call numbers and their volume and copy parts, used by the
    ''' index and the inventory shelves. The call number is handed on to CallNo.normalizedLC.
    ''' </summary>
    Public Class CallNoLC
        Public Class SortKey
            Public format As String = ""
        End Class

        Public Shared Function NormalLC(ByVal text As String, ByVal display As Boolean) As SortKey
            Return New SortKey With {.format = CallNo.normalizedLC(text)}
        End Function

        ''' <summary>Digit runs padded to ten places, so "v.2" sorts before "v.10".</summary>
        Public Shared Function NormalUnit(ByVal unit As String, ByVal display As Boolean) As String
            Return Regex.Replace(If(unit, "").Trim.ToUpper, "\d+", Function(m) m.Value.PadLeft(10, "0"c))
        End Function

        Public Shared Function NormalCopy(ByVal copy As String, ByVal display As Boolean) As String
            Return NormalUnit(copy, display)
        End Function
    End Class
End Namespace
