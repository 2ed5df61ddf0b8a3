Imports System.ComponentModel

''' <summary>
''' A PropertyGrid that shows only some properties of its SelectedObject: none named in
''' HiddenProperties or carrying one of HiddenAttributes, and, when BrowsableProperties is set,
''' only those named there. The grid edits the selected object itself; SelectedObject gives it
''' back. A change of the lists shows the object again with them.
''' </summary>
Public Class FilteredPropertyGrid
    Inherits PropertyGrid

    Private _selectedObject As Object
    Private _browsableProperties As String()
    Private _hiddenProperties As String()
    Private _hiddenAttributes As Attribute()

    Public Shadows Property SelectedObject As Object
        Get
            Return _selectedObject
        End Get
        Set(value As Object)
            _selectedObject = value
            showSelected()
        End Set
    End Property

    Public Property BrowsableProperties As String()
        Get
            Return _browsableProperties
        End Get
        Set(value As String())
            _browsableProperties = value
            showSelected()
        End Set
    End Property

    Public Property HiddenProperties As String()
        Get
            Return _hiddenProperties
        End Get
        Set(value As String())
            _hiddenProperties = value
            showSelected()
        End Set
    End Property

    Public Property HiddenAttributes As Attribute()
        Get
            Return _hiddenAttributes
        End Get
        Set(value As Attribute())
            _hiddenAttributes = value
            showSelected()
        End Set
    End Property

    Private Sub showSelected()
        MyBase.SelectedObject = If(_selectedObject Is Nothing, Nothing, New FilteredObject(Me, _selectedObject))
    End Sub

    ''' <summary>The selected object as the grid sees it: its properties, filtered.</summary>
    Private Class FilteredObject
        Inherits CustomTypeDescriptor

        Private ReadOnly grid As FilteredPropertyGrid
        Private ReadOnly target As Object

        Public Sub New(ByVal grid As FilteredPropertyGrid, ByVal target As Object)
            MyBase.New(TypeDescriptor.GetProvider(target).GetTypeDescriptor(target))
            Me.grid = grid
            Me.target = target
        End Sub

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return GetProperties(Nothing)
        End Function

        Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
            Dim shown As New List(Of PropertyDescriptor)
            For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(target, attributes)
                If grid._hiddenProperties IsNot Nothing AndAlso grid._hiddenProperties.Contains(p.Name) Then Continue For
                If grid._browsableProperties IsNot Nothing AndAlso Not grid._browsableProperties.Contains(p.Name) Then Continue For
                If grid._hiddenAttributes IsNot Nothing AndAlso grid._hiddenAttributes.Any(Function(a) p.Attributes.Contains(a)) Then Continue For
                shown.Add(p)
            Next
            Return New PropertyDescriptorCollection(shown.ToArray, True)
        End Function

        Public Overrides Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object
            Return target
        End Function
    End Class
End Class
