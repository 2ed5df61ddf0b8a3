''' <summary>
''' The page the acquisition screens' list tabs share where the tab shows the rows of one query:
''' a tool strip (keyword, search and the page's own buttons), the rows in a grid with a check
''' column, and under it the chosen row's detail rows. A page names its columns as
''' "field|Header" and gives its queries; Refresh runs them again.
''' </summary>
Public Class AcqPage
    Inherits UserControl

    Protected ReadOnly tsTool As New ToolStrip
    Protected ReadOnly txtKeyword As New ToolStripTextBox
    Protected ReadOnly grbList As New GroupBox
    Protected ReadOnly dgvList As New DataGridView
    Protected ReadOnly dgvDetail As New DataGridView
    Protected ReadOnly splitDetail As New SplitContainer
    Protected ListRows As DataTable
    Private ReadOnly listTitle As String

    Public Sub New(ByVal title As String)
        listTitle = title
        Me.Dock = DockStyle.Fill
        Me.BackColor = Color.WhiteSmoke
        For Each grid As DataGridView In New DataGridView() {dgvList, dgvDetail}
            grid.Dock = DockStyle.Fill
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.RowHeadersVisible = False
            grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grid.MultiSelect = False
            grid.AutoGenerateColumns = False
            grid.BackgroundColor = Color.White
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Next
        dgvDetail.ReadOnly = True
        ' Its own width: sized to its displayed cells, Mono made the tick column 3 px wide.
        Dim check As New DataGridViewCheckBoxColumn With {.Name = "ColCheck", .HeaderText = "", .Width = 30, .AutoSizeMode = DataGridViewAutoSizeColumnMode.None}
        dgvList.Columns.Add(check)
        grbList.Dock = DockStyle.Fill
        grbList.Controls.Add(dgvList)
        splitDetail.Dock = DockStyle.Fill
        splitDetail.Orientation = Orientation.Horizontal
        splitDetail.Panel1.Controls.Add(grbList)
        splitDetail.Panel2.Controls.Add(dgvDetail)
        splitDetail.Panel2Collapsed = True
        tsTool.GripStyle = ToolStripGripStyle.Hidden
        tsTool.Items.Add(New ToolStripLabel(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ค้นหา")))
        tsTool.Items.Add(txtKeyword)
        ' Mono lays a tool strip text box out at its box's preferred width, which it makes 0.
        txtKeyword.TextBox.MinimumSize = New Size(160, 0)
        Dim search As New ToolStripButton(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ค้นหา"), My.Resources.Search24x24)
        tsTool.Items.Add(search)
        tsTool.Items.Add(New ToolStripButton(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รีเฟรช"), My.Resources.ReFresh24x24, Sub() ClearSearch()))
        tsTool.Items.Add(New ToolStripSeparator)
        AddHandler search.Click, Sub() Reload()
        AddHandler txtKeyword.KeyDown, Sub(s As Object, e As KeyEventArgs) If e.KeyCode = Keys.Enter Then Reload()
        AddHandler dgvList.SelectionChanged, Sub() ShowDetail()
        AddHandler dgvList.CellContentClick, Sub() dgvList.EndEdit()
        Controls.Add(splitDetail)
        Controls.Add(tsTool)
    End Sub

    ''' <summary>
    ''' The page's rows for the keyword typed (empty for all).
    ''' </summary>
    Protected Overridable Function QueryList(ByVal keyword As String) As DataTable
        Return New DataTable
    End Function

    ''' <summary>
    ''' The detail rows of one row; Nothing keeps the detail grid hidden.
    ''' </summary>
    Protected Overridable Function QueryDetail(ByVal row As DataRow) As DataTable
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds the columns "field|Header" to a grid; a field ending in "$" shows as money.
    ''' </summary>
    Protected Sub Columns(ByVal grid As DataGridView, ByVal ParamArray spec() As String)
        For Each s As String In spec
            Dim parts() As String = s.Split("|"c)
            Dim col As New DataGridViewTextBoxColumn With {.Name = parts(0).TrimEnd("$"c), .DataPropertyName = parts(0).TrimEnd("$"c),
                .HeaderText = BelsaVik.MessageLanguage.getMessage(Me.GetType, parts(parts.Length - 1)), .ReadOnly = True}
            If parts(0).EndsWith("$") Then
                col.DefaultCellStyle.Format = "#,##0.00"
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            grid.Columns.Add(col)
        Next
    End Sub

    Protected Function AddButton(ByVal text As String, ByVal image As Image, ByVal handler As EventHandler) As ToolStripButton
        Dim button As New ToolStripButton(BelsaVik.MessageLanguage.getMessage(Me.GetType, text), image, handler)
        tsTool.Items.Add(button)
        Return button
    End Function

    Public Overrides Sub Refresh()
        txtKeyword.Text = ""
        Reload()
    End Sub

    Private Sub ClearSearch()
        Refresh()
    End Sub

    ''' <summary>
    ''' Runs the page's query again and shows its rows.
    ''' </summary>
    Protected Sub Reload()
        Try
            Cursor = Cursors.WaitCursor
            ListRows = QueryList(txtKeyword.Text.Trim)
            If ListRows Is Nothing Then ListRows = New DataTable
            For Each col As DataGridViewColumn In dgvList.Columns
                If col.DataPropertyName <> "" AndAlso Not ListRows.Columns.Contains(col.DataPropertyName) Then ListRows.Columns.Add(col.DataPropertyName)
            Next
            dgvList.DataSource = ListRows
            Fit(dgvList)
            grbList.Text = String.Format("{0} ({1})", BelsaVik.MessageLanguage.getMessage(Me.GetType, listTitle), ListRows.Rows.Count)
            ShowDetail()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ShowDetail()
        Dim row As DataRow = Current
        Dim dt As DataTable = If(row Is Nothing, Nothing, QueryDetail(row))
        splitDetail.Panel2Collapsed = dgvDetail.Columns.Count = 0
        If dt IsNot Nothing Then
            For Each col As DataGridViewColumn In dgvDetail.Columns
                If Not dt.Columns.Contains(col.DataPropertyName) Then dt.Columns.Add(col.DataPropertyName)
            Next
        End If
        dgvDetail.DataSource = dt
        Fit(dgvDetail)
    End Sub

    ''' <summary>
    ''' Fits the columns to the rows just shown: Mono fits them once, to the rows the grid first had,
    ''' and a page reloaded after a dialog cut its new rows' text off.
    ''' </summary>
    Private Shared Sub Fit(ByVal grid As DataGridView)
        For Each col As DataGridViewColumn In grid.Columns
            If col.AutoSizeMode <> DataGridViewAutoSizeColumnMode.None Then grid.AutoResizeColumn(col.Index, DataGridViewAutoSizeColumnMode.DisplayedCells)
        Next
    End Sub

    ''' <summary>
    ''' The row chosen in the grid, or Nothing.
    ''' </summary>
    Protected ReadOnly Property Current As DataRow
        Get
            If dgvList.CurrentRow Is Nothing OrElse dgvList.CurrentRow.DataBoundItem Is Nothing Then Return Nothing
            Return DirectCast(dgvList.CurrentRow.DataBoundItem, DataRowView).Row
        End Get
    End Property

    ''' <summary>
    ''' The rows whose check box is ticked.
    ''' </summary>
    Protected Function Checked() As List(Of DataRow)
        dgvList.EndEdit()
        Dim rows As New List(Of DataRow)
        For Each r As DataGridViewRow In dgvList.Rows
            If CBool(If(r.Cells("ColCheck").Value, False)) Then rows.Add(DirectCast(r.DataBoundItem, DataRowView).Row)
        Next
        Return rows
    End Function

    ''' <summary>
    ''' The field of the ticked rows joined with commas, or "" with the message "msg" shown when no
    ''' row is ticked.
    ''' </summary>
    Protected Function CheckedIds(ByVal field As String, ByVal msg As String) As String
        Dim ids As New List(Of String)
        For Each r As DataRow In Checked()
            If Not ids.Contains(r(field).ToString) Then ids.Add(r(field).ToString)
        Next
        If ids.Count = 0 Then MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, msg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return String.Join(",", ids)
    End Function

    Protected Function Msg(ByVal text As String, ByVal ParamArray args() As Object) As String
        Return BelsaVik.MessageLanguage.getMessage(Me.GetType, text, args)
    End Function

    Protected Function Confirm(ByVal text As String) As Boolean
        Return MessageBox.Show(Msg(text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

    ''' <summary>
    ''' Rows where one of the fields contains the keyword, ignoring case.
    ''' </summary>
    Protected Shared Function Filter(ByVal dt As DataTable, ByVal keyword As String, ByVal ParamArray fields() As String) As DataTable
        If dt Is Nothing OrElse keyword = "" Then Return dt
        Dim result As DataTable = dt.Clone
        For Each r As DataRow In dt.Rows
            If fields.Any(Function(f) dt.Columns.Contains(f) AndAlso r(f).ToString.IndexOf(keyword, StringComparison.OrdinalIgnoreCase) >= 0) Then result.ImportRow(r)
        Next
        Return result
    End Function
End Class
