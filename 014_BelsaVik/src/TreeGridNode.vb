''' <summary>A row of a TreeGridView that has a parent node, a level and child nodes.</summary>
Public Class TreeGridNode
    Inherits DataGridViewRow

    Private _parent As TreeGridNode
    Private _nodes As TreeGridNodeCollection
    Private _grid As TreeGridView
    Private _expanded As Boolean

    Friend Sub SetParent(ByVal parent As TreeGridNode, ByVal grid As TreeGridView)
        _parent = parent
        _grid = grid
        _nodes = New TreeGridNodeCollection(grid, Me)
    End Sub

    Public ReadOnly Property Nodes As TreeGridNodeCollection
        Get
            Return _nodes
        End Get
    End Property

    Public ReadOnly Property Parent As TreeGridNode
        Get
            Return _parent
        End Get
    End Property

    ''' <summary>1 for a top node, one more for each step down.</summary>
    Public ReadOnly Property Level As Integer
        Get
            Return If(_parent Is Nothing, 1, _parent.Level + 1)
        End Get
    End Property

    Public ReadOnly Property IsExpanded As Boolean
        Get
            Return _expanded
        End Get
    End Property

    ''' <summary>Opens the node, after NodeExpanding, and shows its children.</summary>
    Public Function Expand() As Boolean
        If _expanded OrElse Not _grid.OnNodeExpanding(Me) Then Return _expanded
        _expanded = True
        ShowChildren(Visible)
        _grid.InvalidateRow(Index)
        Return True
    End Function

    ''' <summary>Closes the node and hides all rows below it.</summary>
    Public Function Collapse() As Boolean
        If Not _expanded Then Return True
        _expanded = False
        ShowChildren(False)
        _grid.InvalidateRow(Index)
        Return True
    End Function

    Private Sub ShowChildren(ByVal show As Boolean)
        For i As Integer = 0 To _nodes.Count - 1
            Dim child As TreeGridNode = _nodes(i)
            ' The current cell cannot sit in a row that is hidden.
            If Not show AndAlso _grid.CurrentRow Is child Then _grid.CurrentCell = Cells(0)
            child.Visible = show
            child.ShowChildren(show AndAlso child.IsExpanded)
        Next
    End Sub

    Friend ReadOnly Property LastDescendant As TreeGridNode
        Get
            Return If(_nodes.Count = 0, Me, _nodes.Last.LastDescendant)
        End Get
    End Property

    Public Overrides Function Clone() As Object
        Dim node As TreeGridNode = CType(MyBase.Clone(), TreeGridNode)
        node._parent = _parent
        node._grid = _grid
        node._nodes = _nodes
        node._expanded = _expanded
        Return node
    End Function
End Class
