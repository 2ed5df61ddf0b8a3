''' <summary>
''' The column of a TreeGridView that shows the tree: its cells are indented by the node's level
''' and carry the expand box of nodes with children, and DefaultNodeImage beside the text.
''' </summary>
Public Class TreeGridColumn
    Inherits DataGridViewTextBoxColumn

    Friend Const Indent As Integer = 20

    Public Property DefaultNodeImage As Image

    Public Sub New()
        CellTemplate = New TreeGridCell
    End Sub

    Public Overrides Function Clone() As Object
        Dim c As TreeGridColumn = CType(MyBase.Clone(), TreeGridColumn)
        c.DefaultNodeImage = DefaultNodeImage
        Return c
    End Function
End Class

Public Class TreeGridCell
    Inherits DataGridViewTextBoxCell

    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        Dim node As TreeGridNode = TryCast(OwningRow, TreeGridNode)
        Dim column As TreeGridColumn = TryCast(OwningColumn, TreeGridColumn)
        If node Is Nothing OrElse column Is Nothing Then
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            Return
        End If
        Dim image As Image = column.DefaultNodeImage
        Dim left As Integer = node.Level * TreeGridColumn.Indent
        Dim style As DataGridViewCellStyle = cellStyle.Clone()
        style.Padding = New Padding(left + If(image Is Nothing, 0, image.Width + 2), style.Padding.Top, style.Padding.Right, style.Padding.Bottom)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, style, advancedBorderStyle, paintParts)
        Dim midY As Integer = cellBounds.Y + cellBounds.Height \ 2
        Dim box As New Rectangle(cellBounds.X + left - 14, midY - 4, 8, 8)
        Dim grid As TreeGridView = TryCast(DataGridView, TreeGridView)
        If grid IsNot Nothing AndAlso grid.ShowLines AndAlso node.Level > 1 Then
            Using pen As New Pen(Color.Gray) With {.DashStyle = Drawing2D.DashStyle.Dot}
                graphics.DrawLine(pen, box.X - TreeGridColumn.Indent + 4, cellBounds.Y, box.X - TreeGridColumn.Indent + 4, midY)
                graphics.DrawLine(pen, box.X - TreeGridColumn.Indent + 4, midY, box.X, midY)
            End Using
        End If
        If node.Nodes.Count > 0 Then
            graphics.FillRectangle(Brushes.White, box)
            graphics.DrawRectangle(Pens.Gray, box)
            graphics.DrawLine(Pens.Black, box.X + 2, midY, box.Right - 2, midY)
            If Not node.IsExpanded Then graphics.DrawLine(Pens.Black, box.X + 4, box.Y + 2, box.X + 4, box.Bottom - 2)
        End If
        If image IsNot Nothing Then graphics.DrawImage(image, cellBounds.X + left, midY - image.Height \ 2)
    End Sub
End Class
