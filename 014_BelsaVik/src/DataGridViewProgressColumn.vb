Imports System.ComponentModel

''' <summary>
''' A grid column that shows each cell's number as a progress bar from Mimimum to Maximum, with
''' the percentage written over it. A cell without a number stays empty.
''' </summary>
Public Class DataGridViewProgressColumn
    Inherits DataGridViewColumn

    Public Property Maximum As Integer = 100
    Public Property Mimimum As Integer = 0

    Public Sub New(ByVal container As IContainer)
        MyBase.New(New DataGridViewProgressCell)
        Me.ReadOnly = True
        container.Add(Me)
    End Sub
End Class

Public Class DataGridViewProgressCell
    Inherits DataGridViewTextBoxCell

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        Dim column As DataGridViewProgressColumn = DirectCast(OwningColumn, DataGridViewProgressColumn)
        Dim span As Double = Math.Max(1, column.Maximum - column.Mimimum)
        Dim number As Double
        If value Is Nothing OrElse Not Double.TryParse(value.ToString, number) Then Exit Sub
        Dim part As Double = Math.Min(1, Math.Max(0, (number - column.Mimimum) / span))
        Dim box As New Rectangle(cellBounds.X + 3, cellBounds.Y + 3, cellBounds.Width - 7, cellBounds.Height - 7)
        If box.Width <= 0 OrElse box.Height <= 0 Then Exit Sub
        graphics.FillRectangle(Brushes.White, box)
        graphics.FillRectangle(Brushes.LimeGreen, box.X, box.Y, CInt(box.Width * part), box.Height)
        graphics.DrawRectangle(Pens.Gray, box)
        TextRenderer.DrawText(graphics, CInt(part * 100) & "%", cellStyle.Font, box, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
