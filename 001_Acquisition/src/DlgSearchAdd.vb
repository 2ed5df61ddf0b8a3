''' <summary>
''' A modal lookup dialog that lets the user pick a publisher, vendor or suggesting person and hands
''' back that row's id and name. TypeName must be set before the dialog is shown, because it chooses
''' both the source table and the columns that are read. On load the table comes from dtFilter when
''' it is set; otherwise publishers and vendors are fetched from acqRecord. Search filters that
''' table by the text box and refills the grid. Pressing Enter on a row or double-clicking it stores
''' the id and name in SeID and SeName and closes the dialog with OK.
''' </summary>
Public Class DlgSearchAdd
    Public Property TypeName As String
    Public Property SeName As String
    Public Property SeID As String
    Dim acqRecord As New ACQ_RECORD

    Dim data As DataTable

    Private Sub DlgSearchAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lbName.Text = TypeName
        data = Nothing
        Select Case TypeName
            Case "Publisher"
                If dtFilter Is Nothing Then
                    data = acqRecord.GetPublisher
                Else
                    data = dtFilter
                End If
                Me.Text = "สืบค้นสำนักพิมพ์"
            Case "Vendor"
                If dtFilter Is Nothing Then
                    data = acqRecord.GetVendor
                Else
                    data = dtFilter
                End If
                Me.Text = "สืบค้นตัวแทนจำหน่าย"
            Case "SuggestionPerson"
                ' For suggesting persons, only the caller-supplied dtFilter is used.
                data = dtFilter
                Me.Text = "สืบค้นผู้เสนอซื้อ"
        End Select
        ' Search runs at once with the empty text box, giving the pattern '%%', so the grid first
        ' lists every row that has a name.
        Search()
    End Sub
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        Search()
    End Sub
    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Select Case TypeName
            Case "Publisher"
            Case "Vendor"
        End Select

    End Sub
    Private Sub tbxValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbxValue.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub
    Private Sub Search()
        Dim filter As String
        Dim se As New DataTable
        Dim vendorName As String = ""
        Dim vendorId As String = ""
        Dim pubName As String = ""
        Dim pubId As String = ""
        Dim speName As String = ""
        Dim speId As String = ""
        Dim iRow As Integer = 0

        ' The typed text goes through acqRecord.RepleceForFilter before it is placed inside the
        ' quoted LIKE pattern of the row filter.
        Dim txt As String = acqRecord.RepleceForFilter(tbxValue.Text)

        Select Case TypeName
            Case "Publisher"

                ' For example, typing abc gives " publishername Like '%abc%'", which is a contains
                ' match. The DataView keeps current rows unsorted, and ToTable copies the matches
                ' out.
                filter = String.Format(" publishername Like '%{0}%'", txt)
                Dim dv As New DataView(data, filter, "", DataViewRowState.CurrentRows)
                se = dv.ToTable
            Case "Vendor"
                filter = String.Format(" vendorname Like '%{0}%'", txt)
                Dim dv As New DataView(data, filter, "", DataViewRowState.CurrentRows)
                se = dv.ToTable

            Case "SuggestionPerson"
                filter = String.Format(" suggestname Like '%{0}%'", txt)
                Dim dv As New DataView(data, filter, "", DataViewRowState.CurrentRows)
                se = dv.ToTable
        End Select

        ' The grid is cleared before the early return, so a search with no match leaves it empty.
        dgvSearch.Rows.Clear()
        If se.Rows.Count = 0 Then Return
        For Each dr As DataRow In se.Rows
            Select Case TypeName
                Case "Publisher"
                    ' Each grid row holds a running number starting at 1, then the name, then the
                    ' id. The selection handlers read cell 1 and cell 2, so this column order must
                    ' not change. Publishers and vendors both take their id from vdid.
                    pubId = dr("vdid").ToString
                    pubName = dr("publishername").ToString
                    iRow = iRow + 1
                    dgvSearch.Rows.Add(iRow, pubName, pubId)
                Case "Vendor"
                    vendorId = dr("vdid").ToString
                    vendorName = dr("vendorname").ToString
                    iRow = iRow + 1
                    dgvSearch.Rows.Add(iRow, vendorName, vendorId)
                Case "SuggestionPerson"
                    speId = dr("userid").ToString
                    speName = dr("suggestname").ToString
                    iRow = iRow + 1
                    dgvSearch.Rows.Add(iRow, speName, speId)
            End Select

        Next
    End Sub
    Private Sub dgvSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearch.KeyDown
        ' With an empty grid there is no current row, so there is nothing to select.
        If dgvSearch.CurrentRow Is Nothing Then Return
        Dim i As Integer = dgvSearch.CurrentRow.Index
        If e.KeyCode = Keys.Enter Then
            SeID = dgvSearch.Rows(i).Cells(2).Value.ToString
            SeName = dgvSearch.Rows(i).Cells(1).Value.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' When a caller sets this table, it replaces the lookup. It must have the name and id columns
    ''' that Search reads for the current TypeName.
    ''' </summary>
    Dim _dtFilter As DataTable
    Property dtFilter As DataTable
        Get
            Return _dtFilter
        End Get
        Set(value As DataTable)
            _dtFilter = value
        End Set
    End Property

    Private Sub dgvSearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearch.CellDoubleClick
        ' Double-clicking the column header gives a row index of -1, which is ignored here.
        If e.RowIndex < 0 Then Return
        SeID = dgvSearch.Rows(e.RowIndex).Cells(2).Value.ToString
        SeName = dgvSearch.Rows(e.RowIndex).Cells(1).Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
