Imports System.ComponentModel

''' <summary>
''' A DataGridView whose rows are a tree of TreeGridNode: Nodes holds the top nodes, each node
''' its children. Every node is a row of the grid; the rows under a collapsed node are hidden.
''' The TreeGridColumn draws each node's indent and its expand box, and a click on the box
''' expands or collapses it. Before a node expands, NodeExpanding lets the form fill its children
''' (or cancel); a node gets a box once it has a child.
''' </summary>
Public Class TreeGridView
    Inherits DataGridView

    Public Event NodeExpanding(ByVal sender As Object, ByVal e As ExpandingEventArgs)

    Private _nodes As TreeGridNodeCollection

    Public Sub New()
        _nodes = New TreeGridNodeCollection(Me, Nothing)
        AllowUserToAddRows = False
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Nodes As TreeGridNodeCollection
        Get
            Return _nodes
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property CurrentNode As TreeGridNode
        Get
            Return TryCast(CurrentRow, TreeGridNode)
        End Get
    End Property

    Public Property ImageList As ImageList
    Public Property ShowLines As Boolean = True

    Friend Function OnNodeExpanding(ByVal node As TreeGridNode) As Boolean
        Dim e As New ExpandingEventArgs(node)
        RaiseEvent NodeExpanding(Me, e)
        Return Not e.Cancel
    End Function

    Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf Columns(e.ColumnIndex) Is TreeGridColumn Then
            Dim node As TreeGridNode = TryCast(Rows(e.RowIndex), TreeGridNode)
            If node IsNot Nothing AndAlso node.Nodes.Count > 0 AndAlso e.X < node.Level * TreeGridColumn.Indent Then
                If node.IsExpanded Then node.Collapse() Else node.Expand()
                Return
            End If
        End If
        MyBase.OnCellMouseDown(e)
    End Sub
End Class

''' <summary>The children of a TreeGridNode, or the top nodes of a TreeGridView.</summary>
Public Class TreeGridNodeCollection
    Private ReadOnly grid As TreeGridView
    Private ReadOnly owner As TreeGridNode
    Private ReadOnly list As New List(Of TreeGridNode)

    Friend Sub New(ByVal grid As TreeGridView, ByVal owner As TreeGridNode)
        Me.grid = grid
        Me.owner = owner
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As TreeGridNode
        Get
            Return list(index)
        End Get
    End Property

    ''' <summary>Adds a node with these cell values as the last child, shown when its parent is open.</summary>
    Public Function Add(ByVal ParamArray values() As Object) As TreeGridNode
        Dim node As New TreeGridNode
        node.SetParent(owner, grid)
        Dim index As Integer = If(owner Is Nothing, grid.Rows.Count, owner.LastDescendant.Index + 1)
        list.Add(node)
        grid.Rows.Insert(index, node)
        node.SetValues(values)
        node.Visible = owner Is Nothing OrElse (owner.IsExpanded AndAlso owner.Visible)
        If owner IsNot Nothing Then grid.InvalidateRow(owner.Index)
        Return node
    End Function

    ''' <summary>
    ''' A node that Add(values) already put here stays where it is (callers add the node they got
    ''' from Nodes.Add("") once more, after filling its cells); it is no new node's first value.
    ''' </summary>
    Public Function Add(ByVal node As TreeGridNode) As TreeGridNode
        If list.Contains(node) Then Return node
        Return Add(node.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray)
    End Function

    ''' <summary>Removes every node below, with their rows.</summary>
    Public Sub Clear()
        For Each node As TreeGridNode In list
            node.Nodes.Clear()
            If node.Index >= 0 Then grid.Rows.Remove(node)
        Next
        list.Clear()
    End Sub

    Friend ReadOnly Property Last As TreeGridNode
        Get
            Return If(list.Count = 0, Nothing, list(list.Count - 1))
        End Get
    End Property
End Class
