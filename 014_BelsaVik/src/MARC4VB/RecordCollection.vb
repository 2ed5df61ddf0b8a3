' Provides a typed, modifiable list of Recordimpl objects by wrapping a private List(Of
' Recordimpl) and forwarding each IList, ICollection and IEnumerable member to it. No member adds
' checks of its own, so index errors, Nothing items and duplicates behave exactly as they do on
' List(Of T). Both GetEnumerator versions hand out the inner list's enumerator, which throws if
' the collection is changed during a For Each.
Imports BelsaVik.MARC4VB.MARC.impl

Namespace MARC4VB
Public Class RecordCollection
    Implements IList(Of Recordimpl)
    Private Collections As List(Of Recordimpl)

    Public Sub New()
        Me.Collections = New List(Of Recordimpl)
    End Sub
    Public Sub Add(ByVal item As BelsaVik.MARC4VB.MARC.impl.Recordimpl) Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Add
        Collections.Add(item)
    End Sub

    Public Sub Clear() Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Clear
        Collections.Clear()
    End Sub

    ''' <summary>
    ''' Uses reference equality, since Recordimpl does not override Equals.
    ''' </summary>
    Public Function Contains(ByVal item As BelsaVik.MARC4VB.MARC.impl.Recordimpl) As Boolean Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Contains
        Return Collections.Contains(item)
    End Function
    ''' <summary>
    ''' Throws if the array is too small to take Count items starting at arrayIndex.
    ''' </summary>
    Public Sub CopyTo(ByVal array() As BelsaVik.MARC4VB.MARC.impl.Recordimpl, ByVal arrayIndex As Integer) Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).CopyTo
        Me.Collections.CopyTo(array, arrayIndex)
    End Sub

    Public ReadOnly Property Count() As Integer Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Count
        Get
            Return Collections.Count
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).IsReadOnly
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Removes only the first matching item and returns False when none matches.
    ''' </summary>
    Public Function Remove(ByVal item As BelsaVik.MARC4VB.MARC.impl.Recordimpl) As Boolean Implements System.Collections.Generic.ICollection(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Remove
        Return Collections.Remove(item)
    End Function

    Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl) Implements System.Collections.Generic.IEnumerable(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).GetEnumerator
        Return Collections.GetEnumerator
    End Function

    Public Function IndexOf(ByVal item As BelsaVik.MARC4VB.MARC.impl.Recordimpl) As Integer Implements System.Collections.Generic.IList(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).IndexOf
        Return Collections.IndexOf(item)
    End Function

    ''' <summary>
    ''' An index equal to Count appends; an index outside 0 to Count throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal item As BelsaVik.MARC4VB.MARC.impl.Recordimpl) Implements System.Collections.Generic.IList(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Insert
        Collections.Insert(index, item)
    End Sub

    ''' <summary>
    ''' Valid indexes run from 0 to Count - 1 for both get and set; setting never grows the list.
    ''' </summary>
    Public Property Item(ByVal index As Integer) As BelsaVik.MARC4VB.MARC.impl.Recordimpl Implements System.Collections.Generic.IList(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).Item
        Get
            Return Collections.Item(index)
        End Get
        Set(ByVal value As BelsaVik.MARC4VB.MARC.impl.Recordimpl)
            Collections.Item(index) = value
        End Set
    End Property

    Public Sub RemoveAt(ByVal index As Integer) Implements System.Collections.Generic.IList(Of BelsaVik.MARC4VB.MARC.impl.Recordimpl).RemoveAt
        Collections.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Backs the non-generic IEnumerable interface so the collection also works where only
    ''' IEnumerable is known.
    ''' </summary>
    Public Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Collections.GetEnumerator()
    End Function

End Class
End Namespace
