' Shared helpers that classify MARC tags by their numeric value; the private constructor means the
' class is used without instances.
Namespace MARC4VB.MARC.impl
Public Class Verifier

    Private Sub New()
    End Sub

    Public Shared Function isMarcTag(ByVal tag As String) As Boolean
        If Len(tag) = 3 AndAlso IsNumeric(tag) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Parses the tag, so "008" is a control field and "010" is not, while a non-numeric tag throws
    ''' instead of returning False.
    ''' </summary>
    Public Shared Function isControlField(ByVal tag As String) As Boolean
        If Integer.Parse(tag) < 10 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function isControlNumberField(ByVal tag As String) As Boolean

        If Integer.Parse(tag) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Every element is cast to ControlField, so the list must contain only control fields.
    ''' </summary>
    Public Shared Function hasControlNumberField(ByVal col As IList) As Boolean

        For Each o As VariableField In col
            Dim fld As ControlField = CType(o, ControlField)
            Dim tag As String = fld.getTag()
            If isControlNumberField(tag) Then
                Return True
            End If
        Next o
        Return False
    End Function
End Class
End Namespace
