Imports BelsaVik

''' <summary>
''' The position grid of the leader and 008 editors (FrmLeader, Frm008), filled from the fixed-field
''' table (CatData.CodePosition) the way Frm006 and Frm007 fill theirs: one row per position of the
''' tag and material (rows without a material apply to all), the value shown as "code -
''' description". A position with one code is fixed (grey), one without codes keeps the value it
''' came with, and a blank value takes "#...", then "|...", then the first code.
''' </summary>
Module FixedFieldGrid
    Public Sub fill(ByVal grid As DataGridView, ByVal codes As CatData.CodePositionDataTable, ByVal tag As String, ByVal material As String, ByVal data As String)
        grid.Rows.Clear()
        Dim tagCodes = codes.Where(Function(o) o.TagID = tag AndAlso (o.Material = "" OrElse o.Material = material)).ToList
        For Each pos In tagCodes.GroupBy(Function(o) o.Position).Select(Function(o) o.First)
            Dim idx() As String = pos.Position.Split("-"c)
            Dim width As Integer = CInt(idx.Last) - CInt(idx.First) + 1
            Dim value As String = Mid(data, CInt(idx.First) + 1, width)
            Dim posCodes = tagCodes.Where(Function(o) o.Position = pos.Position AndAlso o.Code <> "").ToList
            grid.Rows.Add(pos.Position, pos.PosDesc, "")
            Dim row As DataGridViewRow = grid.Rows(grid.Rows.Count - 1)
            If posCodes.Count <= 1 Then row.Cells(2).Style.BackColor = Color.LightGray
            If posCodes.Count = 1 Then
                value = posCodes(0).Code
            ElseIf value.Trim = "" AndAlso posCodes.Count > 1 Then
                Dim filler = posCodes.FirstOrDefault(Function(o) o.Code = New String("#"c, width))
                If filler Is Nothing Then filler = posCodes.FirstOrDefault(Function(o) o.Code = New String("|"c, width))
                value = If(filler, posCodes(0)).Code
            End If
            Dim known = posCodes.FirstOrDefault(Function(o) o.Code = value)
            row.Cells(2).Value = If(known Is Nothing, value, known.Code & " - " & known.CodeDesc)
        Next
        grid.Sort(grid.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>The field value: each row's cell cut to its position's width, padded with "#".</summary>
    Public Function join(ByVal grid As DataGridView) As String
        Dim value As New System.Text.StringBuilder
        For Each row As DataGridViewRow In grid.Rows
            Dim idx() As String = CStr(row.Cells(0).Value).Split("-"c)
            Dim width As Integer = CInt(idx.Last) - CInt(idx.First) + 1
            value.Append(Mid(CStr(row.Cells(2).Value) & New String("#"c, width), 1, width))
        Next
        Return value.ToString
    End Function

    ''' <summary>The codes of the current row's position, for the code menu.</summary>
    Public Function menuItems(ByVal grid As DataGridView, ByVal codes As CatData.CodePositionDataTable, ByVal tag As String, ByVal material As String) As ToolStripItem()
        Dim pos As String = CStr(grid.CurrentRow.Cells(0).Value)
        Return (From c In codes Where c.TagID = tag AndAlso (c.Material = "" OrElse c.Material = material) AndAlso c.Position = pos AndAlso c.Code <> ""
                Select New ToolStripMenuItem(c.Code & " - " & c.CodeDesc)).ToArray
    End Function
    ''' <summary>Where a code menu or picker opens: below the current cell (Mono's DataGridView has no EditingPanel).</summary>
    Public Function belowCell(ByVal grid As DataGridView) As Point
        Dim cell As Rectangle = grid.GetCellDisplayRectangle(grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex, False)
        Return New Point(cell.Left, cell.Bottom)
    End Function
End Module
