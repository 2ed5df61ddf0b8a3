''' <summary>
''' Maps string tag IDs to integer indexes in a hashtable. Add throws on a duplicate ID, and Item
''' returns the stored index as text.
''' </summary>
Public Class Dic
    Inherits DictionaryBase
    Public Sub New()
    End Sub
    Public Sub Add(TagID As String, Index As Integer)
        InnerHashtable.Add(TagID, Index)
    End Sub
    Public Sub Remove(TagID As String)
        InnerHashtable.Remove(TagID)
    End Sub
    Public Function Item(TagID As String) As String
        Return InnerHashtable(TagID).ToString()
    End Function
End Class
