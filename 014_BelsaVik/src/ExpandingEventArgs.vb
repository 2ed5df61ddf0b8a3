''' <summary>Tells NodeExpanding which node is about to open; Cancel keeps it closed.</summary>
Public Class ExpandingEventArgs
    Inherits System.ComponentModel.CancelEventArgs

    Public ReadOnly Property Node As TreeGridNode

    Public Sub New(ByVal node As TreeGridNode)
        Me.Node = node
    End Sub
End Class
