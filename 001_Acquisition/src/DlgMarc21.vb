''' <summary>
''' A dialog for mapping each acquisition field in a fixed list to a bibliographic tag and subfield,
''' and to an item field. Load reads the existing mappings from datamarc and dataitem and fills two
''' grids, one row per field. On a bibliographic row, a double-click opens DlgMarcfieldSelect to
''' pick the tag and subfield, the before and after subfield cells are edited in place, and Delete
''' clears the row. On an item row, a value is picked from a context menu and Delete clears it. On
''' closing, the mapped rows are written into dt and dtitem for the code that opened the dialog to
''' read.
''' </summary>
Public Class DlgMarc21
    ''' <summary>
    ''' dt receives the bibliographic mappings on closing, or Nothing when no row has a TagID;
    ''' dtitem receives the item mappings.
    ''' </summary>
    Property dt As DataTable = New DataTable
    Property dtitem As DataTable = New DataTable
    ''' <summary>
    ''' Load reads datamarc and dataitem once, through the columns acqfield, tagid, subfield,
    ''' beforesubfield, aftersubfield and mergeflag, and acqfield and itemfield.
    ''' </summary>
    Property datamarc As DataTable = New DataTable
    Property dataitem As DataTable = New DataTable
    Property FrmName As String
    ''' <summary>
    ''' iconC marks a row that has a mapping and iconNC one that has none; both go in the first
    ''' column of each grid.
    ''' </summary>
    Private iconC As New Bitmap(My.Resources.Complete16), iconNC As New Bitmap(My.Resources.Noback)
    ''' <summary>
    ''' Set once the item context menu holds its list. Deleting a PRICE row clears it, so the next
    ''' click rebuilds the full list.
    ''' </summary>
    Private FristGenCMs As Boolean = False
    ''' <summary>
    ''' Key of the cell opened for inline editing: the row index padded to two digits, then the
    ''' column index. Empty when no cell is being edited.
    ''' </summary>
    Private Editmodes As String = ""

    Private Sub DlgMarc21_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The description table must exist before the grids are filled, because each row's second
        ' text column is read from it.
        Dim ht As Hashtable = GenDescriptionField()
        LoadtoDGV(ht, datamarc, dataitem)
        lblTitle.Text = FrmName
    End Sub
    Private Function GenDescriptionField() As Hashtable
        Dim ht As New Hashtable
        ' Keys must be unique, because Hashtable.Add throws on a duplicate. Lookups are
        ' case-sensitive, and "Publisherid" has no key here, so its row reads "Publisherid : "
        ' with nothing after it.
        Dim acqarray(,) As String = New String(,) {{"Title", "ชื่อเรื่อง"}, {"Author", "ชื่อผู้แต่ง"}, {"ISN", "เลขมาตรฐานสากลประจำหนังสือ"}, {"Publisher", "สำนักพิมพ์"},
            {"Year", "ปีที่พิมพ์"}, {"Language", "Language"}, {"Edition", "Edition"}, {"Unit", "Unit"}, {"Location", "Location"},
            {"Reason", "Reason"}, {"Coverprice", "Coverprice"}, {"Netprice", "Netprice"},
            {"Quantity", "Quantity"}, {"Createofficer", "Createofficer"}, {"Createdate", "Createdate"}, {"Createtime", "Createtime"}, {"Budget", "Budget"}, {"Budgetunit", "Budgetunit"},
            {"Closedate", "Closedate"}, {"Closetime", "Closetime"}, {"Orderevdpath", "Orderevdpath"}, {"Ordernumber", "Ordernumber"}, {"Invoiceevdpath", "Invoiceevdpath"},
            {"Invoicenumber", "Invoicenumber"}, {"Vendor", "Vendor"}, {"Expiredate", "Expiredate"}, {"Note", "Note"}, {"Usersuggest", "UserSuggest"}}

        Dim int_acq_upb As Integer = acqarray.GetUpperBound(0)
        For index As Integer = 0 To int_acq_upb
            ht.Add(acqarray(index, 0), acqarray(index, 1))
        Next
        Return ht
    End Function
    Private Function LoadTagField() As DataTable
        Dim dt As New DataTable
        Return dt
    End Function
    ''' <summary>
    ''' Fills both grids, one row per field name. A field with a matching row in the source table
    ''' gets iconC and the stored values; any other field gets iconNC and blank cells.
    ''' </summary>
    Private Sub LoadtoDGV(ht As Hashtable, tagdata As DataTable, ByRef itemdata As DataTable)

        ' This order sets the row order of the bibliographic grid; itemword_alph holds the same
        ' names for the item grid.
        Dim itemword() As String = {"Author", "Budget", "Budgetunit", "Closedate", "Closetime", "Coverprice", "Createdate", "Createofficer", "Createtime", "Edition", "Expiredate",
     "Invoiceevdpath", "Invoicenumber", "ISN", "Language", "Location", "Netprice", "Note", "Orderevdpath", "Ordernumber", "Publisherid", "Quantity", "Reason", "Title",
     "Unit", "Usersuggest", "Vendor", "Year"}

        Dim itemword_alph() As String = {"Author", "Budget", "Budgetunit", "Closedate", "Closetime", "Coverprice", "Createdate", "Createofficer", "Createtime", "Edition", "Expiredate",
     "Invoiceevdpath", "Invoicenumber", "ISN", "Language", "Location", "Netprice", "Note", "Orderevdpath", "Ordernumber", "Publisherid", "Quantity", "Reason", "Title",
     "Unit", "Usersuggest", "Vendor", "Year"}

        Dim dtbib As New DataTable
        ' This local shadows the form's dtitem property, so filling the item grid leaves that
        ' property untouched.
        Dim dtitem As New DataTable
        Dim FilterExpression As String = ""
        Dim dv As New DataView()


        ' With no stored mappings, every row starts unmapped with a merge flag of "False".
        If tagdata.Rows.Count = 0 Then
            For Each acq As String In itemword
                DgvMarcFieldBIB.Rows.Add(iconNC, String.Format("{0}", acq), String.Format("{0} : {1}", acq, ht(acq)), "", "", "", "", CStr(False))
            Next
        Else
            For Each acq As String In itemword
                ' This matches the whole name, as the ITEM lookup below does, and only the first
                ' matching row is read.
                FilterExpression = String.Format(" acqfield LIKE '{0}'", acq)
                dv = New DataView(tagdata, FilterExpression, "", DataViewRowState.CurrentRows)
                dtbib = dv.ToTable
                If dtbib.Rows.Count <> 0 Then
                    Dim MergeFlag As Boolean
                    ' Only "0" or "False" means not merged. Any other value, including an empty
                    ' one, is shown as merged.
                    Select Case dtbib(0)("mergeflag").ToString
                        Case "0", CStr(False)
                            MergeFlag = False
                        Case Else
                            MergeFlag = True
                    End Select
                    ' Cell order: icon, field name, description, tag, subfield, before, after,
                    ' merge flag. The other handlers reach these cells by column name.
                    Me.DgvMarcFieldBIB.Rows.Add(iconC, String.Format("{0}", acq), String.Format("{0} : {1}", acq, ht(acq)), dtbib(0)("tagid").ToString, dtbib(0)("subfield").ToString, dtbib(0)("beforesubfield").ToString, dtbib(0)("aftersubfield").ToString, CStr(MergeFlag))
                Else
                    Me.DgvMarcFieldBIB.Rows.Add(iconNC, String.Format("{0}", acq), String.Format("{0} : {1}", acq, ht(acq)), "", "", "", "", CStr(False))
                End If
            Next
        End If
        ' The item grid has three cells: icon, field name, and the stored item value. It follows
        ' the same match-or-blank rule as above.
        If itemdata.Rows.Count <> 0 Then
            For Each acq As String In itemword_alph
                FilterExpression = String.Format(" acqfield LIKE '{0}'", acq)
                dv = New DataView(itemdata, FilterExpression, "", DataViewRowState.CurrentRows)
                dtitem = dv.ToTable
                If dtitem.Rows.Count <> 0 Then
                    Me.DgvMarcFieldItem.Rows.Add(iconC, String.Format("{0}", acq), String.Format("{0}", dtitem(0)("itemfield").ToString))
                Else
                    Me.DgvMarcFieldItem.Rows.Add(iconNC, String.Format("{0}", acq), "")
                End If
            Next
        Else
            For Each acq As String In itemword_alph
                Me.DgvMarcFieldItem.Rows.Add(iconNC, String.Format("{0}", acq), "")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the before or after subfield cell opens inline editing. Double-clicking any
    ''' other cell opens the tag and subfield picker.
    ''' </summary>
    Private Sub DgvMarcField_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvMarcFieldBIB.CellMouseDoubleClick
        Dim frm As New DlgMarcfieldSelect
        Dim tagid As String = ""
        ' A header row has index -1, so there is no row to read.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Select Case e.ColumnIndex
            Case ColBeforeSubfield.Index, ColAfterSubfield.Index
                ' Inline editing is allowed only once the row has a TagID.
                If DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColTagID.Name).Value.ToString = "" Then
                    MessageBox.Show("โปรดระบุ TagID และ Subfield")
                Else
                    If e.RowIndex = -1 Then
                        DgvMarcFieldBIB.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                        DgvMarcFieldBIB.EndEdit()
                    End If

                    ' EditOnEnter is value 0 of DataGridViewEditMode, so this switches any other
                    ' mode to EditOnEnter.
                    If Not DgvMarcFieldBIB.EditMode = 0 Then
                        DgvMarcFieldBIB.EditMode = DataGridViewEditMode.EditOnEnter
                    End If

                    If Me.DgvMarcFieldBIB.EditMode = DataGridViewEditMode.EditOnEnter Then
                        If CStr(e.RowIndex).Length = 1 Then
                            ' For example, row 3, column 5 gives "035", and row 12, column 5 gives
                            ' "125". CellMouseUp builds its key the same way to compare them.
                            Editmodes = String.Format("0{0}{1}", e.RowIndex, e.ColumnIndex)
                        Else
                            Editmodes = String.Format("{0}{1}", e.RowIndex, e.ColumnIndex)
                        End If
                        ' The grid stays writable until CellMouseUp sees a release in another
                        ' cell.
                        DgvMarcFieldBIB.ReadOnly = False
                    End If
                End If
            Case Else

                ' When the row already has a mapping, the picker opens with its tag, its subfield
                ' ticked and its merge state.
                If DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColTagID.Name).Value.ToString <> "" Then
                    tagid = DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColTagID.Name).Value.ToString
                    frm.txtTagID.Text = tagid
                    For Each objrow As DataGridViewRow In frm.dgvSubfield.Rows
                        ' A subfield is ticked only when its value equals the stored subfield
                        ' exactly.
                        If objrow.Cells(frm.ColValue.Name).Value.ToString = DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColSubfield.Name).Value.ToString Then
                            objrow.Cells(frm.ColChk.Name).Value = True
                        End If
                    Next
                    If DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColMerge.Name).Value.ToString = "True" Then
                        frm.chkMerge.Checked = True
                    Else
                        frm.chkMerge.Checked = False
                    End If
                End If
                ' After OK, the icon, merge flag, subfield and TagID are overwritten; the before
                ' and after values stay as they were.
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColStateSetBIB.Name).Value = iconC
                    DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColMerge.Name).Value = frm.MergeFlag
                    DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColSubfield.Name).Value = frm.Subfield
                    DgvMarcFieldBIB.Rows(e.RowIndex).Cells(ColTagID.Name).Value = frm.TagID
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Builds the output tables from the grids as the form closes.
    ''' </summary>
    Private Sub DlgMarc21_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' f is a new instance, so clearing its tables here touches only that instance; the Try
        ' swallows any error from doing so.
        Dim f As New DlgSetAcqTypePolicy
        Try
            f.dtMarc.Rows.Clear()
            f.dtItem.Rows.Clear()
        Catch ex As Exception

        End Try

        ' Only the counts of these lists are used, to decide whether to build each output table.
        Dim listbibfield As New List(Of String), listitemfield As New List(Of String)
        For Each objrow As DataGridViewRow In Me.DgvMarcFieldBIB.Rows
            If objrow.Cells(ColTagID.Name).Value.ToString <> "" Then
                listbibfield.Add(objrow.Cells(ColTagID.Name).Value)
            End If
        Next
        For Each objrow As DataGridViewRow In Me.DgvMarcFieldItem.Rows
            If objrow.Cells(ColItem.Name).Value.ToString <> "" Then
                listitemfield.Add(objrow.Cells(ColItem.Name).Value)
            End If
        Next
        If listbibfield.Count <> 0 Then
            ' dt keeps its columns from an earlier close, so adding them again throws, and the
            ' Catch lets the code go on with the existing ones.
            Try
                dt.Columns.Add("Acqfield", GetType(String))
                dt.Columns.Add("TagID", GetType(String))
                dt.Columns.Add("Subfield", GetType(String))
                dt.Columns.Add("BeforeSubfield", GetType(String))
                dt.Columns.Add("AfterSubfield", GetType(String))
                dt.Columns.Add("mergeflag", GetType(String))
            Catch ex As Exception

            End Try
            For Each rowbib As DataGridViewRow In Me.DgvMarcFieldBIB.Rows
                ' Only rows with a TagID are written. ckDGVnull turns an empty cell into "".
                If rowbib.Cells(ColTagID.Name).Value.ToString.Length <> 0 Then
                    Dim dr = dt.NewRow
                    dr("Acqfield") = ckDGVnull(rowbib.Cells(ColFieldID.Name).Value)
                    dr("TagID") = ckDGVnull(rowbib.Cells(ColTagID.Name).Value)
                    dr("Subfield") = ckDGVnull(rowbib.Cells(ColSubfield.Name).Value)
                    dr("BeforeSubfield") = ckDGVnull(rowbib.Cells(ColBeforeSubfield.Name).Value)
                    dr("AfterSubfield") = ckDGVnull(rowbib.Cells(ColAfterSubfield.Name).Value)
                    dr("mergeflag") = ckDGVnull(rowbib.Cells(ColMerge.Name).Value)
                    dt.Rows.Add(dr)
                End If
            Next
        Else
            ' Nothing here tells the reader that no bibliographic field is mapped.
            dt = Nothing
        End If

        ' Unlike dt, dtitem is left as it is when no item field is set.
        If listitemfield.Count <> 0 Then
            Try
                dtitem.Columns.Add("acqfield", GetType(String))
                dtitem.Columns.Add("itemfield", GetType(String))
            Catch ex As Exception

            End Try

            For Each rowitem As DataGridViewRow In Me.DgvMarcFieldItem.Rows
                If rowitem.Cells(ColItem.Name).Value.ToString <> "" Then
                    ' Each row pairs the field name with its chosen item value.
                    dtitem.Rows.Add(rowitem.Cells(ColAcquis.Name).Value.ToString, rowitem.Cells(ColItem.Name).Value.ToString)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' A click in the item cell shows the list of item values just below that cell.
    ''' </summary>
    Private Sub DgvMarcFieldItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvMarcFieldItem.CellClick
        ' The values the item context menu offers.
        Dim lsit As String() = {"COPY", "IMPORTNOTE", "LOCATIONID", "PRICE", "PUBLICNOTE", "STAFFNOTE", "UNIT"}
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case ColItem.Index
                ' The menu is filled once and then reused, so a PRICE item removed below stays
                ' gone until FristGenCMs is cleared.
                If Not FristGenCMs Then
                    CMS.Items.Clear()
                    For Each item As String In lsit
                        CMS.Items.Add(item)
                    Next
                    FristGenCMs = True
                End If
                CMS.Show(Me.DgvMarcFieldItem, Me.DgvMarcFieldItem.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Left, Me.DgvMarcFieldItem.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Top + Me.DgvMarcFieldItem.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Height)
        End Select
    End Sub

    Private Sub CMS_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles CMS.ItemClicked
        ' Writes the chosen value into the current row of the item grid and marks the row as
        ' mapped.
        Dim item As ToolStripItem = e.ClickedItem
        Dim intRow As Integer = DgvMarcFieldItem.CurrentRow.Index
        DgvMarcFieldItem.Rows(intRow).Cells(ColItem.Name).Value = item.Text
        DgvMarcFieldItem.Rows(intRow).Cells(ColStateSetitem.Name).Value = iconC
        ' Removing PRICE means only one row at a time can hold it. The other values can be chosen
        ' for any number of rows.
        If item.Text = "PRICE" Then
            CMS.Items.Remove(item)
        End If
    End Sub

    Private Sub DgvMarcFieldItem_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvMarcFieldItem.KeyDown

        Select Case e.KeyCode
            Case Keys.Delete
                Dim intRow As Integer = DgvMarcFieldItem.CurrentCell.RowIndex
                ' Deleting the PRICE row clears the flag, so the next menu opening rebuilds all
                ' seven entries, PRICE among them.
                If DgvMarcFieldItem.Rows(intRow).Cells(ColItem.Name).Value.ToString = "PRICE" Then
                    FristGenCMs = False
                End If
                Cursor = Cursors.WaitCursor
                DgvMarcFieldItem.Rows(intRow).Cells(ColItem.Name).Value = ""
                DgvMarcFieldItem.Rows(intRow).Cells(ColStateSetitem.Name).Value = iconNC
                Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Delete clears the whole bibliographic mapping of the current row back to the unmapped state
    ''' Load uses.
    ''' </summary>
    Private Sub DgvMarcFieldBIB_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvMarcFieldBIB.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Cursor = Cursors.WaitCursor
                Dim intRow As Integer = DgvMarcFieldBIB.CurrentCell.RowIndex
                DgvMarcFieldBIB.Rows(intRow).Cells(ColStateSetBIB.Name).Value = iconNC
                DgvMarcFieldBIB.Rows(intRow).Cells(ColMerge.Name).Value = CStr(False)
                DgvMarcFieldBIB.Rows(intRow).Cells(ColSubfield.Name).Value = ""
                DgvMarcFieldBIB.Rows(intRow).Cells(ColTagID.Name).Value = ""
                DgvMarcFieldBIB.Rows(intRow).Cells(ColBeforeSubfield.Name).Value = ""
                DgvMarcFieldBIB.Rows(intRow).Cells(ColAfterSubfield.Name).Value = ""
                Cursor = Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Ends inline editing when the mouse is released in a cell other than the one recorded in
    ''' Editmodes.
    ''' </summary>
    Private Sub DgvMarcFieldBIB_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvMarcFieldBIB.CellMouseUp
        ' A read-only grid means no inline edit is open.
        If DgvMarcFieldBIB.ReadOnly Then
            Exit Sub
        End If
        Dim editmode As String
        If CStr(e.RowIndex).Length = 1 Then
            editmode = String.Format("0{0}{1}", e.RowIndex, e.ColumnIndex)
        Else
            editmode = String.Format("{0}{1}", e.RowIndex, e.ColumnIndex)
        End If

        If e.RowIndex = -1 Then
            Exit Sub
        End If

        ' A release in the same cell keeps editing. A release anywhere else commits the edit,
        ' makes the grid read-only again and clears the key.
        If Not Editmodes.Length = 0 Then
            If Editmodes = editmode Then
            Else
                DgvMarcFieldBIB.EndEdit()
                DgvMarcFieldBIB.ReadOnly = True
                DgvMarcFieldBIB.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Black
                Editmodes = ""
                editmode = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a cell value into text, giving "" for Nothing so each output column gets a string.
    ''' </summary>
    Private Function ckDGVnull(ByVal value As Object) As String
        If value IsNot Nothing Then
            Return value.ToString
        Else
            Return ""
        End If
    End Function
End Class
