Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmCirItemCopy

    ''' <summary>
    ''' Second part of every error code this form shows; for a database error in GetDueDate,
    ''' String.Format gives 03.47.2.1.
    ''' </summary>
    Const FormID As Integer = 47

    ''' <summary>
    ''' Shared by every query method; each one reassigns it with = before appending, so no text from
    ''' a previous query is carried over.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Set by the two-argument constructor and overwritten by the copy-item menu; whether itemid is
    ''' empty decides the filter used in LoadItemCopy.
    ''' </summary>
    Private itemid, bibid As String
    Private barcode_ As String
    Private sItemid_ As String ' ItemId ที่ต้องการเลิอก

    ''' <summary>
    ''' Nothing until a grid row is double-clicked; the caller reads it after the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property Selectedbarcode As String
        Get
            Return barcode_
        End Get
    End Property
    Public ReadOnly Property seletedItemID As String
        Get
            Return sItemid_
        End Get
    End Property
    ' ------------------------------------------------------------------------------------------------
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal bibid As String, ByVal itemid As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.bibid = bibid
        Me.itemid = itemid
        ' Add any initialization after the InitializeComponent() call.
        LoadBibdata()
        LoadItemCopy()
    End Sub
    ' ------------------------------------------------------------------------------------------------
    Sub LoadBibdata()
        ' Labels are cleared first, so an error or a missing bib leaves them blank rather than
        ' holding earlier text.
        LbAuthor.Text = ""
        lbTitle.Text = ""
        Dim tblBib As New DataTable
        Try
            strSQL = " select author,title"
            strSQL &= " from lib_bibinfo "
            strSQL &= "  where (bibid = :bibid)"

            Dim db As New DbExecute
            tblBib = db.GetRows(strSQL,
                           New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))

            ' A non-empty GetError means the query failed; the last part of the message code is 1
            ' for this case and 2 for a caught exception.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If tblBib Is Nothing Then
                Exit Sub
            Else
                ' No matching bib leaves both labels empty; when several rows match, only the
                ' first is used.
                If tblBib.Rows.Count = 0 Then
                Else
                    LbAuthor.Text = tblBib.Rows(0)("Author").ToString()
                    lbTitle.Text = tblBib.Rows(0)("TITLE").ToString()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' load item copy จาก bibid 
    ''' </summary>
    Sub LoadItemCopy()
        ' Clearing first keeps rows from an earlier load from appearing twice.
        dgvitemCopy.Rows.Clear()
        Dim tbl As New DataTable

        Try
            ' ใช้คำสั่ง copy จาก DgvItem
            strSQL = " select lib_item.itemid,lib_item.barcode,lib_item.bibid,lib_item.itemstatusid,"
            strSQL &= "  lib_item.callno,author,copy, lib_item.unit,"
            strSQL &= " lib_itemstatus.ITEMSTATUSNAME,"
            strSQL &= "  lib_itemclass.itemclassid, lib_itemclass.itemclassname,"
            strSQL &= "  lib_bibinfo.title,lib_collection.collectionname,nvl(lib_location.locationnamethai, lib_location.locationnameeng) locationname"
            strSQL &= "  from lib_item "
            strSQL &= "  join lib_itemstatus on lib_item.itemstatusid = lib_itemstatus.itemstatusid"
            strSQL &= "  left join lib_itemclass on lib_item.itemclassid=lib_itemclass.itemclassid"
            strSQL &= "  left join lib_bibinfo on  lib_item.bibid=lib_bibinfo.bibid"
            strSQL &= "  left join lib_collection on lib_item.collectionid=lib_collection.collectionid"
            strSQL &= "  left join lib_location on lib_item.locationid=lib_location.locationid"
            strSQL &= "  where(lib_item.bibid= :bibid )"
            Dim sqlparam As New List(Of SQLParam)
            sqlparam.Add(New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
            ' With an item id, the list leaves out that item itself and keeps only status ids 1
            ' and 6; with an empty id, every copy of the bib is listed whatever its status.
            If itemid <> "" Then
                strSQL &= " and lib_item.itemid <> :itemid"
                strSQL &= "  and(lib_item.itemstatusid in ('1','6'))"
                sqlparam.Add(New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
            End If
            ' Sorted by unit, then copy, so the row numbers written in RowPrePaint follow that
            ' order.
            strSQL &= "  order by lib_item.unit , copy"

            Dim db As New DbExecute
            tbl = db.GetRows(strSQL, sqlparam.ToArray)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If tbl Is Nothing Then
                Exit Sub
            Else
                If tbl.Rows.Count > 0 Then
                    Dim strstatus As String
                    For Each Row As DataRow In tbl.Rows
                        strstatus = ""
                        strstatus = Row("ITEMSTATUSNAME").ToString
                        ' When the hold count returned for this item is above zero, a message from
                        ' getMessage is appended after the status name, separated by a space.
                        If Hold.getCountCurrentItemHold(Row("ItemID").ToString) > 0 Then
                            strstatus &= " " & getMessage("และมีผู้จอง")
                        ElseIf Not IsNothing(bibid) Then
                            strstatus &= ""
                        End If
                        ' Values are positional and must follow the designer's column order: a
                        ' False first cell, an empty cell later filled with the row number, then
                        ' the ids, shelf data, the class with the collection in brackets, the
                        ' location, the status and the bib id.
                        dgvitemCopy.Rows.Add(False, "",
                                             Row("itemid").ToString,
                                             Row("barcode").ToString,
                                             Row("callno").ToString,
                                             Row("unit").ToString,
                                             Row("copy").ToString,
                                             Row("Itemclassname").ToString + " (" + Row("CollectionName").ToString + ") ",
                                             Row("locationname").ToString,
                                             strstatus,
                                             Row("bibid").ToString
                                             )
                    Next
                    ' Clears the selection the grid gives to the first added row, so no copy looks
                    ' chosen until the user picks one.
                    dgvitemCopy.ClearSelection()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ส่วนนี้เพิ่มแก้ไขเพื่อให้สามารถ command function ต่างๆของการยืม พบว่า ผล command มาถูกต้อง
    ''' </summary>
    Public Function GetDueDate(ByVal GetItemID As String) As String
        Dim result As String = ""

        Try

            ' Reads the due date of the item's open loan, that is, the circulation row whose
            ' return date is still null.
            strSQL = "SELECT DueDate"
            strSQL &= " FROM lib_circulation"
            strSQL &= " where(ItemID= :itemid )"
            strSQL &= " and(returndate is null)"

            Dim sqlparam = New SQLParam() {New SQLParam(":itemid", GetItemID, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute

            result = db.GetResult(strSQL, sqlparam)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") + vbNewLine +
                               db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' Callers get an empty string after a database error.
                result = ""
            End If
            If result <> "" Then
                Dim DueDate As Date = CDate(Dates.DateTime.to_ShortDate(result))
                result = DueDate.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "2") + vbNewLine +
                           ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return result
    End Function
    Private Sub dgvitemCopy_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvitemCopy.CellDoubleClick
        ' A RowIndex or ColumnIndex of -1 means a header was double-clicked, which selects
        ' nothing.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' The columns are named as the designer spells them, as Mono's lookup by name keeps case.
        ' Both results are set before DialogResult, because setting OK closes a modal dialog and
        ' the caller then reads the properties.
        barcode_ = dgvitemCopy.Item("ColBarcode", e.RowIndex).Value.ToString
        sItemid_ = dgvitemCopy.Item("ColItemid", e.RowIndex).Value.ToString
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CtxtMenuCopyItem_Click(sender As Object, e As EventArgs) Handles CtxtMenuCopyItem.Click
        ' CurrentRow is Nothing when the grid has no current cell, for example when it has no
        ' rows; then only a warning is shown.
        If IsNothing(dgvitemCopy.CurrentRow) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Overwrites the form's own bib and item ids with the current row's values before
            ' passing them to LoadItem in Duplicate mode.
            bibid = dgvitemCopy.CurrentRow.Cells("colBibid").Value.ToString
            itemid = dgvitemCopy.CurrentRow.Cells("colitemid").Value.ToString
            CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.Duplicate)

        End If
    End Sub

    Private Sub CtxtMenuCopyMARC_Click(sender As Object, e As EventArgs) Handles CtxtMenuCopyMARC.Click
        If IsNothing(dgvitemCopy.CurrentRow) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
        End If
    End Sub

    Private Sub CtxtMenuCopyCard_Click(sender As Object, e As EventArgs) Handles CtxtMenuCopyCard.Click
        If IsNothing(dgvitemCopy.CurrentRow) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
        End If
    End Sub

    Private Sub CtxtMenuHold_Click(sender As Object, e As EventArgs) Handles CtxtMenuHold.Click
        If IsNothing(dgvitemCopy.CurrentRow) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
        End If
    End Sub

    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvitemCopy.RowPrePaint
        ' Row numbers are 1-based, so row index 0 shows 1; the Equals check writes the cell only
        ' when its value differs, so the value is not rewritten on every paint.
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Write the row number in the number column
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

End Class
