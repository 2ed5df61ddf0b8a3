' Plain holder for one index rule: an IdxType plus five strings defaulting to empty.
Namespace IndexApp

Class IndexPolicy
        Public type As IdxType
        Public tagid As String = ""
        Public ind1 As String = ""
        Public ind2 As String = ""
        Public subfield As String = ""
        Public display As String = ""
End Class
End Namespace
