' A dialog for viewing and editing a 007 control field, one grid row per character-position range.
' getForm hands the field string to set007, which fills the grid from the CodePosition rows for
' tag 007 that match the category letter (the field's first character) or have no material.
' Clicking a data cell opens either a code menu or, for a few category and position pairs, a popup
' editor. Picking a new category letter rebuilds the whole grid. getValue rebuilds the field
' string from the grid, and mCate carries the current category between set007 and the click
' handlers.
Imports BelsaVik.CatData

Public NotInheritable Class Frm007
    Implements BelsaVik.ItfCatControlField

    Private Const formID As Integer = 12
    ''' <summary>
    ''' First character of the field being edited; it picks the applicable CodePosition rows and the
    ''' popup editors used by the click handler.
    ''' </summary>
    Dim mCate As String = ""
    Private mngFile As BelsaVik.ManageFile

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        mngFile = New BelsaVik.ManageFile

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Function getForm(data As String, materialType As BelsaVik.MatType) As System.Windows.Forms.Form Implements BelsaVik.ItfCatControlField.getForm
        ' An empty field becomes "t", so set007 always has a first character to read with First.
        If data = "" Then data = "t"
        set007(data)
        Return Me
    End Function
    Private Sub set007(_007 As String)
        ' Only the listed letters change the title; any other letter leaves the previous title in
        ' place.
        mCate = _007.First.ToString

        Dim dr As DataGridViewRow
        Dim idx() As String
        Dim data As String
        Dim es As EnumerableRowCollection(Of CodePositionRow)
        Dim defVal As CodePositionRow
        Select Case mCate
            Case "a"
                Me.Text = getMessage("เขตข้อมูล 007 - Map")
            Case "c"
                Me.Text = getMessage("เขตข้อมูล 007 - Electronic resource")
            Case "d"
                Me.Text = getMessage("เขตข้อมูล 007 - Globe")
            Case "f"
                Me.Text = getMessage("เขตข้อมูล 007 - Tactile material")
            Case "g"
                Me.Text = getMessage("เขตข้อมูล 007 - Projected graphic")
            Case "h"
                Me.Text = getMessage("เขตข้อมูล 007 - Microform")
            Case "k"
                Me.Text = getMessage("เขตข้อมูล 007 - Nonprojected graphic")
            Case "m"
                Me.Text = getMessage("เขตข้อมูล 007 - Motion picture")
            Case "o"
                Me.Text = getMessage("เขตข้อมูล 007 - Kit")
            Case "q"
                Me.Text = getMessage("เขตข้อมูล 007 - Notated music")
            Case "r"
                Me.Text = getMessage("เขตข้อมูล 007 - Remote-sensing image")
            Case "s"
                Me.Text = getMessage("เขตข้อมูล 007 - Sound recording")
            Case "t"
                Me.Text = getMessage("เขตข้อมูล 007 - Text")
            Case "v"
                Me.Text = getMessage("เขตข้อมูล 007 - Video recording")
            Case "z"
                Me.Text = getMessage("เขตข้อมูล 007 - Unspecified")
        End Select

        dgvData.Rows.Clear()

        ' Grouping by Position gives one row per range, taking the description of the first
        ' matching record.
        For Each vp In mngFile.Data.CodePosition.Where(Function(o) o.TagID = "007").Where(Function(o) o.Material = "" OrElse o.Material = mCate) _
            .GroupBy(Function(o) o.Position) _
            .Select(Function(o) o.First)

            dgvData.Rows.Add(vp.Position, vp.PosDesc)
            dr = dgvData.Rows(dgvData.Rows.Count - 1)

            idx = vp.Position.Split("-")

            ' A range such as "06-08" becomes Mid(_007, 7, 3), the zero-based characters 6 to 8; a
            ' shorter input yields fewer characters or an empty string.
            data = Mid(_007, CInt(idx.First) + 1, CInt(idx.Last) - CInt(idx.First) + 1)

            ' es is a lazy query, so Count, Any and indexing each run it again. It keeps only
            ' records with a non-empty code for this range.
            es = mngFile.Data.CodePosition.Where(Function(o) o.TagID = "007").Where(Function(o) o.Material = "" OrElse o.Material = mCate).Where(Function(o) o.Position = vp.Position AndAlso o.Code <> "")

            ' A single candidate means the value is fixed: it is forced to that code and shaded
            ' grey, which CellClick treats as not editable.
            If es.Count = 1 Then
                dr.Cells(ColData.Name).Style.BackColor = Color.LightGray
                data = es(0).Code
            ElseIf data.Trim = "" AndAlso es.Count > 1 Then
                If es.Any(Function(o) o.Code = New String("#"c, CInt(idx.Last) - CInt(idx.First) + 1)) Then
                    data = New String("#"c, CInt(idx.Last) - CInt(idx.First) + 1)
                ElseIf es.Any(Function(o) o.Code = New String("|"c, CInt(idx.Last) - CInt(idx.First) + 1)) Then
                    data = New String("|"c, CInt(idx.Last) - CInt(idx.First) + 1)
                Else
                    data = es(0).Code
                End If
            End If

            ' A value matching a known code is shown as "code - description"; anything else stays
            ' as raw text.
            defVal = es.FirstOrDefault(Function(o) o.Code = data)
            If Not defVal Is Nothing Then
                data = defVal.Code & " - " & defVal.CodeDesc
            End If

            dr.Cells(ColData.Name).Value = data
        Next

        ' Sorting by position puts the rows in field order, since grouping follows the order of
        ' the records.
        dgvData.Sort(ColPos, System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Each cell is cut to its range width, so "code - description" gives back just the code. For
    ''' example, "a - ..." in range "01-01" gives "a". A cell shorter than its width contributes
    ''' only the characters it has.
    ''' </summary>
    Private Function marshal007() As String
        Dim result As String = ""
        Dim idx() As String
        Dim data As String
        For Each dr As DataGridViewRow In dgvData.Rows
            idx = CStr(dr.Cells(ColPos.Name).Value).Split("-")
            data = Mid(CStr(dr.Cells(ColData.Name).Value), 1, CInt(idx.Last) - CInt(idx.First) + 1)
            result &= data
        Next
        Return result
    End Function

    Public ReadOnly Property getValue As String Implements BelsaVik.ItfCatControlField.getValue
        Get
            Return Me.marshal007
        End Get
    End Property

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "  Data grid view  "
    Private Sub dgvData_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvData.EditingControlShowing
        ' The text editor is made read-only, so values change only through the menu or the popups.
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub
    Private Sub dgvData_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellClick
        ' Header clicks report index -1.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        If e.ColumnIndex <> ColData.Index Then Exit Sub
        ' Grey cells hold fixed codes set by set007.
        If dgvData.CurrentRow.Cells(ColData.Name).Style.BackColor = Color.LightGray Then Exit Sub

        ' These category and position pairs get dedicated popup editors, each passed the current
        ' cell's leading characters at the range width.
        If mCate = "c" Then
            If CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value) = "06-08" Then
                C06_08(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 3))
                Exit Sub
            End If
        ElseIf mCate = "f" Then
            If CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value) = "03-04" Then
                F03_04(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 2))
                Exit Sub
            ElseIf CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value) = "06-08" Then
                F06_08(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 3))
                Exit Sub
            End If
        ElseIf mCate = "h" Then
            If CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value) = "06-08" Then
                H06_08(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 3))
                Exit Sub
            End If
        ElseIf mCate = "m" Then
            If CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value) = "17-22" Then
                M17_22(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 6))
                Exit Sub
            End If
        End If

        cmsCode.Items.Clear()
        ' The menu lists every record for this position, including any with an empty code. The
        ' item text uses the same "code - description" form that set007 writes, which lets
        ' cmsCode_Opening match it.
        cmsCode.Items.AddRange(mngFile.Data.CodePosition.Where(Function(c) c.TagID = "007" AndAlso (c.Material = "" OrElse c.Material = mCate) AndAlso c.Position = CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value)) _
            .Select(Function(c) New ToolStripMenuItem(c.Code & " - " & c.CodeDesc)).ToArray)
        cmsCode.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
    Private Sub cmsCode_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cmsCode.Opening
        ' Preselects the item whose text equals the current cell, if there is one.
        Dim item As ToolStripMenuItem = cmsCode.Items.Cast(Of ToolStripMenuItem).FirstOrDefault(Function(o) o.Text = CStr(dgvData.CurrentRow.Cells(ColData.Name).Value))
        If Not item Is Nothing Then item.Select()
    End Sub
    Private Sub cmsCode_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        ' Positions starting with "00" hold the category letter. Choosing a different one calls
        ' set007 with just that letter, so Mid finds nothing for the other ranges and they fall
        ' back to their defaults.
        If CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value).StartsWith("00") Then
            If CStr(dgvData.CurrentRow.Cells(ColData.Name).Value) <> e.ClickedItem.Text Then
                set007(e.ClickedItem.Text.First)
            End If
        Else
            ' Other positions store the full item text; marshal007 trims it to the code later.
            dgvData.CurrentRow.Cells(ColData.Name).Value = e.ClickedItem.Text
            dgvData.RefreshEdit()
        End If
    End Sub
#End Region

#Region "  Uniqie Content Category  "
    ''' <summary>
    ''' Each popup editor is built from the current code, and its Success handler writes the
    ''' returned value into whichever row is current when Success fires.
    ''' </summary>
    Private Sub C06_08(data As String)
        Dim c As New Usc007CBitDepth(data)
        Dim pp As New BelsaVik.PopupPanel(c)
        AddHandler c.Success, Sub(value As String)
                                  dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                  dgvData.RefreshEdit()
                              End Sub
        pp.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
    ''' <summary>
    ''' Same pattern as C06_08, with the two-character range 03-04.
    ''' </summary>
    Private Sub F03_04(data As String)
        Dim c As New Usc007FBrailleClass(data)
        Dim pp As New BelsaVik.PopupPanel(c)
        AddHandler c.Success, Sub(value As String)
                                  dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                  dgvData.RefreshEdit()
                              End Sub
        pp.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
    ''' <summary>
    ''' Same pattern, with the three-character range 06-08.
    ''' </summary>
    Private Sub F06_08(data As String)
        Dim c As New Usc007FBrailleMusic(data)
        Dim pp As New BelsaVik.PopupPanel(c)
        AddHandler c.Success, Sub(value As String)
                                  dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                  dgvData.RefreshEdit()
                              End Sub
        pp.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
    ''' <summary>
    ''' Same pattern, with the three-character range 06-08.
    ''' </summary>
    Private Sub H06_08(data As String)
        Dim c As New Usc007HReduction(data)
        Dim pp As New BelsaVik.PopupPanel(c)
        AddHandler c.Success, Sub(value As String)
                                  dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                  dgvData.RefreshEdit()
                              End Sub
        pp.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
    ''' <summary>
    ''' Same pattern, with the six-character range 17-22.
    ''' </summary>
    Private Sub M17_22(data As String)
        Dim c As New Usc007MFilmDate(data)
        Dim pp As New BelsaVik.PopupPanel(c)
        AddHandler c.Success, Sub(value As String)
                                  dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                  dgvData.RefreshEdit()
                              End Sub
        pp.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub
#End Region

End Class
