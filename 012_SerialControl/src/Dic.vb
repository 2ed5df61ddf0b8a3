''' <summary>
''' Maps string tags to integer indexes in the base class's inner hashtable; Item returns the stored
''' index converted to a string.
''' </summary>
Public Class Dic
    Inherits System.Collections.DictionaryBase

    ' Custom members
    Public Sub Add(ByVal TagID As String, ByVal Index As Integer)
        ' Adding a tag that is already present throws an ArgumentException.
        Me.InnerHashtable.Add(TagID, Index)
    End Sub

    Public Sub Remove(ByVal TagID As String)
        Me.InnerHashtable.Remove(TagID)
    End Sub

    Public Function Item(ByVal TagID As String) As String
        ' A missing tag yields Nothing from the hashtable, so ToString then throws a
        ' NullReferenceException.
        Return Me.InnerHashtable.Item(TagID).ToString()
    End Function

End Class
