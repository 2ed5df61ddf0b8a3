''' <summary>
''' A column header cell with a check box: a click on it sets the check box of every row of its
''' column to the header's state. CheckState reads or sets the header box alone.
''' </summary>
Public Class DatagridViewCheckBoxHeader
    Inherits DataGridViewColumnHeaderCell

    Private _checkState As Boolean
    Private boxBounds As Rectangle
    Private grid As DataGridView

    Public Property CheckState As Boolean
        Get
            Return _checkState
        End Get
        Set(ByVal value As Boolean)
            _checkState = value
            If DataGridView IsNot Nothing Then DataGridView.InvalidateCell(Me)
        End Set
    End Property

    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal dataGridViewElementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        Dim size As New Size(13, 13)
        boxBounds = New Rectangle(cellBounds.X + (cellBounds.Width - size.Width) \ 2, cellBounds.Y + (cellBounds.Height - size.Height) \ 2, size.Width, size.Height)
        ControlPaint.DrawCheckBox(graphics, boxBounds, If(_checkState, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
    End Sub

    ''' <summary>
    ''' A click comes through the grid's ColumnHeaderMouseClick: Mono's grid raises it but, unlike
    ''' Windows, calls no header cell's OnMouseClick.
    ''' </summary>
    Protected Overrides Sub OnDataGridViewChanged()
        MyBase.OnDataGridViewChanged()
        If grid IsNot Nothing Then RemoveHandler grid.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
        grid = DataGridView
        If grid IsNot Nothing Then AddHandler grid.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
    End Sub

    Private Sub Grid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If e.ColumnIndex <> ColumnIndex OrElse e.Button <> MouseButtons.Left OrElse grid.Columns(e.ColumnIndex).HeaderCell IsNot Me Then Return
        _checkState = Not _checkState
        grid.EndEdit()
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow Then row.Cells(ColumnIndex).Value = _checkState
        Next
        grid.RefreshEdit()
        grid.InvalidateColumn(ColumnIndex)
    End Sub
End Class
