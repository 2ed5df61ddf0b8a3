''' <summary>
''' A modal dialog that lets the user set the order of sort columns and each one's direction, and
''' separately reorder a list of columns. The constructor keeps the first name as a fixed key column
''' and loads every other name into both list views. Shared move handlers and the direction radio
''' buttons then edit those rows in place. On OK the sort list becomes a comma-separated "name
''' direction" string and the column list becomes a name list headed by the key column; both are
''' read back through the two read-only properties once the dialog closes with OK.
''' </summary>
Public NotInheritable Class FrmRvfSort
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Joined sort text such as "Name Asc, Age Desc"; stays Nothing until OK is clicked.
    ''' </summary>
    Private _sortData As String
    ''' <summary>
    ''' Column names in their chosen order with the key column first; Nothing until OK.
    ''' </summary>
    Private _sortCol As List(Of String)

    ''' <summary>
    ''' First entry of the constructor's list. It is never added to either list view, so it cannot
    ''' be moved and always leads the column list.
    ''' </summary>
    Private keycol As String

    Sub New(ByVal collist As List(Of String))
        InitializeComponent()
        ' The list needs at least one entry for this index to succeed. Each row keeps the plain
        ' name in sub-item 1 and the direction in sub-item 2, so the visible text can change
        ' without losing either.
        keycol = collist(0)
        For i As Integer = 1 To collist.Count - 1
            Dim col As String = collist(i)
            Dim lsv As ListViewItem

            lsv = lsvColdata.Items.Add(col)
            lsv.SubItems.Add(col)
            lsv.SubItems.Add("Asc")

            lsv = lsvColCol.Items.Add(col)
            lsv.SubItems.Add(col)
            lsv.SubItems.Add("")

        Next
        ' A width of -2 asks WinForms to autosize the column to its header.
        lsvColdata.Columns(0).Width = -2
        lsvColCol.Columns(0).Width = -2
    End Sub

    Public ReadOnly Property getSortCol As List(Of String)
        Get
            Return _sortCol
        End Get
    End Property

    Public ReadOnly Property getSortData As String
        Get
            Return _sortData
        End Get
    End Property

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOKd.Click
        ' The key column goes first, followed by the rows in their current on-screen order.
        Dim sCol As New List(Of String)
        sCol.Add(keycol)
        For Each lsv As ListViewItem In lsvColCol.Items
            sCol.Add(lsv.SubItems(1).Text)
        Next

        Dim sort As New List(Of String)

        ' Sub-item 1 is read instead of Text because Text may carry a " (Desc)" suffix; rows
        ' Name/Asc and Age/Desc give "Name Asc, Age Desc".
        For Each lsv As ListViewItem In lsvColdata.Items
            sort.Add(lsv.SubItems(1).Text + " " + lsv.SubItems(2).Text)
        Next
        _sortData = String.Join(", ", sort.ToArray)
        _sortCol = sCol
        ' Setting DialogResult closes the modal dialog, and the caller then reads the two
        ' properties.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCanceld.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Rows are owner-drawn and only the item text is painted: white on the highlight colour when
    ''' selected, black on the window colour otherwise.
    ''' </summary>
    Private Sub lsvCol_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles lsvColdata.DrawItem, lsvColCol.DrawItem
        Dim lsv As ListView = CType(sender, ListView)
        e.DrawBackground()
        e.DrawFocusRectangle()
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        If e.Item.Selected Then
            e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
            e.Graphics.DrawString(e.Item.Text, lsv.Font, Brushes.White, e.Item.Position)
        Else
            e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            e.Graphics.DrawString(e.Item.Text, lsv.Font, Brushes.Black, e.Item.Position, Drawing.StringFormat.GenericTypographic)
        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUpd.Click, btnUp.Click
        Dim lsv As New ListView
        Dim btn = CType(sender, Button)
        ' The sender's name selects the list: the plain buttons act on the column list and the "d"
        ' buttons on the sort list.
        Select Case btn.Name
            Case btnUp.Name
                lsv = lsvColCol
            Case btnUpd.Name
                lsv = lsvColdata
        End Select
        If lsv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim item As ListViewItem = lsv.SelectedItems(0)
        Dim idx As Integer = item.Index
        ' The first row cannot move up. Otherwise it is removed and reinserted one slot higher, so
        ' a row at index 2 moves to index 1.
        If item.Index = 0 Then
            Exit Sub
        End If
        lsv.Items.Remove(item)
        lsv.Items.Insert(idx - 1, item)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDownd.Click, btnDown.Click
        Dim lsv As New ListView
        Dim btn = CType(sender, Button)
        Select Case btn.Name
            Case btnDown.Name
                lsv = lsvColCol
            Case btnDownd.Name
                lsv = lsvColdata
        End Select
        If lsv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim item As ListViewItem = lsv.SelectedItems(0)
        Dim idx As Integer = item.Index
        ' The last row cannot move down.
        If item.Index = lsv.Items.Count - 1 Then
            Exit Sub
        End If
        lsv.Items.Remove(item)
        lsv.Items.Insert(idx + 1, item)
    End Sub

    Private Sub btnTop_Click(sender As Object, e As EventArgs) Handles btnTopd.Click, btnTop.Click
        Dim lsv As New ListView
        Dim btn = CType(sender, Button)
        Select Case btn.Name
            Case btnTop.Name
                lsv = lsvColCol
            Case btnTopd.Name
                lsv = lsvColdata
        End Select
        If lsv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim item As ListViewItem = lsv.SelectedItems(0)

        lsv.Items.Remove(item)
        ' Inserting at 0 moves the row to the top from any position.
        lsv.Items.Insert(0, item)
    End Sub

    Private Sub btnBottom_Click(sender As Object, e As EventArgs) Handles btnBottomd.Click, btnbottom.Click
        Dim lsv As New ListView
        Dim btn = CType(sender, Button)
        Select Case btn.Name
            Case btnbottom.Name
                lsv = lsvColCol
            Case btnBottomd.Name
                lsv = lsvColdata
        End Select
        If lsv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim item As ListViewItem = lsv.SelectedItems(0)

        lsv.Items.Remove(item)
        ' After Remove the count has dropped by one, so inserting at Count appends the row at the
        ' end.
        lsv.Items.Insert(lsv.Items.Count, item)
    End Sub

    ''' <summary>
    ''' Switching between the paired radio buttons changes this one either way, so the handler runs
    ''' on every switch. It rewrites the selected row's label and sets the direction that OK reads
    ''' from sub-item 2.
    ''' </summary>
    Private Sub rdbDescd_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDescd.CheckedChanged
        If Not lsvColdata.SelectedItems.Count = 0 Then
            With lsvColdata.SelectedItems(0)
                If rdbAscd.Checked = True Then
                    .Text = .SubItems(1).Text
                    .SubItems(2).Text = "Asc"
                Else
                    .Text = .SubItems(1).Text + " (Desc)"
                    .SubItems(2).Text = "Desc"
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Any stored value other than "Asc" selects Desc. Setting Checked here raises the handler
    ''' above, which rewrites the row with the value it already holds.
    ''' </summary>
    Private Sub lsvColdata_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvColdata.SelectedIndexChanged
        If lsvColdata.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Select Case lsvColdata.SelectedItems(0).SubItems(2).Text
            Case "Asc"
                rdbAscd.Checked = True
            Case Else
                rdbDescd.Checked = True
        End Select
    End Sub

    Private Sub btnOKd_Click(sender As Object, e As EventArgs) Handles btnOKd.Click

    End Sub
End Class
