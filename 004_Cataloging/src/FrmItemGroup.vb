' Builds a working list of library items and applies one batch change to all of them in an Oracle
' database. Items are added by barcode, either typed into the toolbar box or read from the first
' column of an .xls, .xlsx, .csv or .txt file. InsertItem puts each found item at the top of both
' the grid and itemlist, and RemoveItems and tsbClear_Click take items out of both. btnStart_Click
' sends every item in itemlist to UpdateItems, which updates the items and logs status and
' collection changes, and then calls ReloadItems to refresh the grid from the database. Each
' database method opens its own connection through db and closes it, and all of them reuse the
' shared strSQL, cmd, dr and adt fields.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports LibLBraryEntity
Imports LibLBraryEntity.Cataloging
Imports path = System.IO.Path
Imports File = System.IO.File
Imports Directory = System.IO.Directory
Imports System.Text
Imports System.IO
Imports System.ServiceModel
Imports System.Transactions
Imports ExcelLibrary
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.SpreadSheet
Imports ExcelLibrary.BinaryFileFormat

Imports OfficeOpenXml
Imports OfficeOpenXml.Style


Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmItemGroup

    ''' <summary>
    ''' Every database method gets a connection from db.OpenConn and closes it before returning;
    ''' when OpenConn returns False the method does nothing at all.
    ''' </summary>
    Private db As New DbExecute
    ''' <summary>
    ''' The SQL text, command, reader and adapter are reused by each query method, so they hold only
    ''' the most recent query and carry no state between calls.
    ''' </summary>
    Private strSQL As String = ""
    Private cmd As OracleCommand = Nothing
    Private dr As OracleDataReader = Nothing
    Private adt As OracleDataAdapter = Nothing
    ''' <summary>
    ''' Holds one ItemInfo per item added to the grid, keyed by ItemID. InsertItem uses it to reject
    ''' duplicates, and UpdateItems reads from it the old status and collection for its change logs.
    ''' </summary>
    Dim itemlist As New List(Of ItemInfo)

    ''' <summary>
    ''' Status and Collection hold the itemstatusid and collectionid values, not the display names
    ''' shown in the grid, because UpdateItems compares them with the combo SelectedValue ids.
    ''' </summary>
    Private Class ItemInfo
        Public ItemID As String
        Public Status As String
        Public Collection As String
    End Class

    Public Sub New()
        InitializeComponent()
        ColChk.HeaderCell = New DatagridViewCheckBoxHeader

        ' Runs after InitializeComponent because it binds data to the four combo boxes that
        ' InitializeComponent creates.
        LoadField()
    End Sub

    ''' <summary>
    ''' Fills the four lookup combo boxes over one connection, with display names as text and ids as
    ''' values; btnStart_Click later reads these ids through SelectedValue.
    ''' </summary>
    Private Sub LoadField()
        Dim conn As OracleConnection = Nothing

        If db.OpenConn(conn) Then
            Dim dt As DataTable

            ' Sorting on lower() makes the order case-insensitive.
            strSQL = "select locationid, locationnamethai from lib_location order by lower(locationnamethai)"
            adt = New OracleDataAdapter(strSQL, conn)

            dt = New DataTable
            adt.Fill(dt)

            cmbLocation.DisplayMember = "locationnamethai"
            cmbLocation.ValueMember = "locationid"
            ' Each location combo gets its own copy of the table. WinForms controls bound to the
            ' same DataTable share one position, so with a single table, choosing a location in
            ' one combo would also change the other.
            cmbLocation.DataSource = dt.Copy

            cmbLocation2.DisplayMember = "locationnamethai"
            cmbLocation2.ValueMember = "locationid"
            cmbLocation2.DataSource = dt.Copy

            strSQL = "select collectionid, collectionname from lib_collection order by lower(collectionname)"
            adt = New OracleDataAdapter(strSQL, conn)

            dt = New DataTable
            adt.Fill(dt)

            cmbCollection.DisplayMember = "collectionname"
            cmbCollection.ValueMember = "collectionid"
            cmbCollection.DataSource = dt

            strSQL = "select itemstatusid, itemstatusname from lib_itemstatus order by lower(itemstatusname)"
            adt = New OracleDataAdapter(strSQL, conn)

            dt = New DataTable
            adt.Fill(dt)

            cmbItemStatus.DisplayMember = "itemstatusname"
            cmbItemStatus.ValueMember = "itemstatusid"
            cmbItemStatus.DataSource = dt

            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up one active item (controlstatus=1) by exact barcode. The inner join on lib_bibinfo
    ''' means an item with no bib record is reported as not found. The left joins keep items with no
    ''' location, collection or status, and those cells show as empty text. Only the first returned
    ''' row is used.
    ''' </summary>
    Private Sub InsertItem(barcode As String)
        Dim conn As OracleConnection = Nothing

        If db.OpenConn(conn) Then
            Try
            strSQL = "select itemid, barcode, b.locationnamethai location, e.locationnamethai currentloc "
            strSQL &= ", collectionname, itemstatusname, title, callno, a.collectionid, a.itemstatusid "
            strSQL &= "from lib_item a left join lib_location b on a.locationid=b.locationid "
            strSQL &= "left join lib_collection c on a.collectionid=c.collectionid "
            strSQL &= "left join lib_itemstatus d on a.itemstatusid=d.itemstatusid "
            strSQL &= "left join lib_location e on a.currentlocationid=e.locationid "
            strSQL &= "inner join lib_bibinfo f on a.bibid=f.bibid "
            strSQL &= "where barcode=:barcode and controlstatus=1"
            cmd = New OracleCommand(strSQL, conn)
            cmd.Parameters.Add(":barcode", barcode)
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                ' Duplicates are detected by itemid, not by barcode text, so the same item cannot
                ' be listed twice.
                If Not itemlist.Any(Function(o) o.ItemID = dr("itemid").ToString) Then
                    dgvItem.Rows.Insert(0, 1)

                    Dim dgvr As DataGridViewRow = dgvItem.Rows(0)
                    dgvr.Cells(ColBarcode.Name).Value = dr("barcode").ToString
                    dgvr.Cells(ColCallNo.Name).Value = dr("callno").ToString
                    dgvr.Cells(ColLocation.Name).Value = dr("location").ToString
                    dgvr.Cells(ColCurLoc.Name).Value = dr("currentloc").ToString
                    dgvr.Cells(ColCollection.Name).Value = dr("collectionname").ToString
                    dgvr.Cells(ColStatus.Name).Value = dr("itemstatusname").ToString
                    dgvr.Cells(ColItemID.Name).Value = dr("itemid").ToString
                    dgvr.Cells(ColTitle.Name).Value = dr("title").ToString
                    dgvr = Nothing

                    ' The item is inserted at index 0, matching the grid row inserted at 0 above,
                    ' so the grid and itemlist stay in the same order.
                    itemlist.Insert(0, New ItemInfo With {.ItemID = dr("itemid").ToString _
                                                            , .Status = dr("itemstatusid").ToString _
                                                            , .Collection = dr("collectionid").ToString })
                    ' The box is cleared only after a successful add, so a barcode that was
                    ' rejected stays in the box to be corrected.
                    tstBarcode.Text = ""
                    dgvItem.CurrentCell = dgvItem.Rows(0).Cells(1)
                Else
                    MessageBox.Show("บาร์โค๊ด " & barcode & " นี้มีอยู่แล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                dr.Close()
            Else
                MessageBox.Show("ไม่พบข้อมูล " & barcode, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Finally
                ' The reader and the connection are closed whether or not the lookup throws. An
                ' exception still reaches the caller after this cleanup.
                If dr IsNot Nothing Then dr.Close()
                conn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds only the grid, in itemlist order. itemlist itself is left as is; UpdateItems keeps
    ''' its Status and Collection current.
    ''' </summary>
    Private Sub ReloadItems(items As List(Of ItemInfo))
        ' Runs one query per item, by itemid and without the controlstatus filter, and appends
        ' each row at the bottom so the grid follows itemlist order. An item whose query returns
        ' no row gets no grid row but stays in itemlist.
        Dim conn As OracleConnection = Nothing

        If db.OpenConn(conn) Then
            ' The grid is emptied first because every row is added again from the database.
            dgvItem.Rows.Clear()
            For i As Integer = 0 To items.Count - 1
                strSQL = "select itemid, barcode, b.locationnamethai location, e.locationnamethai currentloc "
                strSQL &= ", collectionname, itemstatusname, title, callno "
                strSQL &= "from lib_item a left join lib_location b on a.locationid=b.locationid "
                strSQL &= "left join lib_collection c on a.collectionid=c.collectionid "
                strSQL &= "left join lib_itemstatus d on a.itemstatusid=d.itemstatusid "
                strSQL &= "left join lib_location e on a.currentlocationid=e.locationid "
                strSQL &= "inner join lib_bibinfo f on a.bibid=f.bibid "
                strSQL &= "where itemid=:itemid"
                cmd = New OracleCommand(strSQL, conn)
                cmd.Parameters.Add(":itemid", items(i).ItemID)
                dr = cmd.ExecuteReader

                If dr.HasRows Then
                    dr.Read()
                    dgvItem.Rows.Add(1)

                    Dim dgvr As DataGridViewRow = dgvItem.Rows(dgvItem.Rows.Count - 1)
                    dgvr.Cells(ColBarcode.Name).Value = dr("barcode").ToString
                    dgvr.Cells(ColCallNo.Name).Value = dr("callno").ToString
                    dgvr.Cells(ColLocation.Name).Value = dr("location").ToString
                    dgvr.Cells(ColCurLoc.Name).Value = dr("currentloc").ToString
                    dgvr.Cells(ColCollection.Name).Value = dr("collectionname").ToString
                    dgvr.Cells(ColStatus.Name).Value = dr("itemstatusname").ToString
                    dgvr.Cells(ColItemID.Name).Value = dr("itemid").ToString
                    dgvr.Cells(ColTitle.Name).Value = dr("title").ToString
                    dgvr = Nothing

                    dr.Close()
                End If
            Next

            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Removes each grid row whose ItemID is in items, together with its ItemInfo in itemlist. Ids
    ''' that match no row are ignored.
    ''' </summary>
    Private Sub RemoveItems(items As List(Of String))
        ' The loop walks backwards so that RemoveAt does not shift rows that have not been checked
        ' yet.
        For i As Integer = dgvItem.Rows.Count - 1 To 0 Step -1
            If items.Contains(dgvItem.Rows(i).Cells(ColItemID.Name).Value) Then
                itemlist.Remove((From o In itemlist Where o.ItemID = dgvItem.Rows(i).Cells(ColItemID.Name).Value).FirstOrDefault)
                dgvItem.Rows.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' An empty argument means that column is left unchanged. For example, with only locationid "5"
    ''' the statement becomes "update lib_item set barcode=barcode , locationid=:locationid where
    ''' itemid=:itemid". The no-op barcode=barcode keeps the SET clause valid and lets every
    ''' optional part start with a comma. The method returns True whenever the connection opened,
    ''' even if some items failed, and False only when OpenConn fails.
    ''' </summary>
    Private Function UpdateItems(items As List(Of ItemInfo), Optional locationid As String = "" _
                              , Optional currentloc As String = "" _
                              , Optional collection As String = "" _
                              , Optional itemstatus As String = "") As Boolean
        Dim conn As OracleConnection = Nothing

        If db.OpenConn(conn) Then
            ' The optional parameters are built once and added to every item's command; only
            ' :itemid changes from one item to the next.
            Dim ops As New List(Of OracleParameter)
            If locationid <> "" Then ops.Add(New OracleParameter(":locationid", locationid))
            If currentloc <> "" Then ops.Add(New OracleParameter(":currentloc", currentloc))
            If collection <> "" Then ops.Add(New OracleParameter(":collectionid", collection))
            If itemstatus <> "" Then ops.Add(New OracleParameter(":itemstatusid", itemstatus))

            For Each item As ItemInfo In items
                ' Each item is handled on its own, with no transaction. A failure shows its
                ' message and the loop moves on to the next item, and items already updated stay
                ' updated.
                Try
                    strSQL = "update lib_item set barcode=barcode "
                    If locationid <> "" Then strSQL &= ", locationid=:locationid "
                    If currentloc <> "" Then strSQL &= ", currentlocationid=:currentloc "
                    If collection <> "" Then strSQL &= ", collectionid=:collectionid "
                    If itemstatus <> "" Then strSQL &= ", itemstatusid=:itemstatusid "
                    strSQL &= "where itemid=:itemid "
                    cmd = New OracleCommand(strSQL, conn)
                    cmd.Parameters.AddRange(ops.ToArray)
                    cmd.Parameters.Add(":itemid", item.ItemID)
                    cmd.ExecuteNonQuery()

                    ' A status change is logged only when the status really differs. The old value
                    ' is item.Status, which is the status last known for the item in the list.
                    If itemstatus <> "" AndAlso itemstatus <> item.Status Then
                        strSQL = "insert into lib_itemstatuschange(itemid, officerid, oldstatus, newstatus, clientid) "
                        strSQL &= "values(:itemid, :officerid, :oldvalue, :newvalue, :clientid)"
                        cmd = New OracleCommand(strSQL, conn)
                        cmd.Parameters.Add(":itemid", item.ItemID)
                        cmd.Parameters.Add(":officerid", Users.UserID)
                        cmd.Parameters.Add(":oldvalue", item.Status)
                        cmd.Parameters.Add(":newvalue", itemstatus)
                        cmd.Parameters.Add(":clientid", PublicVar.ClientID)
                        cmd.ExecuteNonQuery()
                        ' item refers to the same object that is stored in itemlist, because
                        ' ToList copies only references. This update therefore becomes the old
                        ' value for the next batch run.
                        item.Status = itemstatus
                    End If

                    ' Works the same way as the status log. For example, if item.Collection is "3"
                    ' and collection is "3", the column is still set but no change row is written.
                    If collection <> "" AndAlso collection <> item.Collection Then
                        strSQL = "insert into lib_collectionchange(itemid, officerid, oldcollection, newcollection, clientid) "
                        strSQL &= "values(:itemid, :officerid, :oldvalue, :newvalue, :clientid)"
                        cmd = New OracleCommand(strSQL, conn)
                        cmd.Parameters.Add(":itemid", item.ItemID)
                        cmd.Parameters.Add(":officerid", Users.UserID)
                        cmd.Parameters.Add(":oldvalue", item.Collection)
                        cmd.Parameters.Add(":newvalue", collection)
                        cmd.Parameters.Add(":clientid", PublicVar.ClientID)
                        cmd.ExecuteNonQuery()
                        item.Collection = collection
                    End If

                    ' Runs for every item whose update succeeded, after any change-log rows.
                    saveItemHistory(item.ItemID, ItemMode.Edit)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Next

            conn.Close()
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Writes the grid as tab-separated text in UTF-16 (Encoding.Unicode). The file has a count
    ''' line, a blank line, a header row and then one line per grid row. Each data line starts with
    ''' WriteLine, so the file has no trailing line break.
    ''' </summary>
    Private Sub ExportCSVFile()
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Commits any cell still being edited, so the values written are the current ones.
            dgvItem.EndEdit()

            Dim sep As String = vbTab
            Using sw As New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Unicode)
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Windows-1252")
                ' The count uses a thousands separator; for example, 1234 rows are written as
                ' "1,234".
                sw.Write(String.Format("จำนวน {0} เล่ม", dgvItem.Rows.Count.ToString("#,##0")))
                sw.WriteLine()
                sw.WriteLine()
                sw.Write("บาร์โค๊ด" & sep)
                sw.Write("เลขเรียก" & sep)
                sw.Write("ชื่อเรื่อง" & sep)
                sw.Write("สถานที่จัดเก็บ" & sep)
                sw.Write("สถานที่จัดเก็บปัจจุบัน" & sep)
                sw.Write("คอลเล็คชัน" & sep)
                sw.Write("สถานะทรัพยากร" & sep)
                sw.Write("รหัสทรัพยากร")

                For Each dgvr As DataGridViewRow In dgvItem.Rows
                    sw.WriteLine()
                    ' The barcode is written with a leading apostrophe, so a program reading this
                    ' file back gets the apostrophe as part of the barcode.
                    sw.Write("'" & CStr(dgvr.Cells(ColBarcode.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColCallNo.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColTitle.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColLocation.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColCurLoc.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColCollection.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColStatus.Name).Value) & sep)
                    sw.Write(CStr(dgvr.Cells(ColItemID.Name).Value))
                Next

                Try
                    sw.Flush()
                    MessageBox.Show("ส่งออกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End Using
        End If
    End Sub

    Private Sub tsbInsert_Click(sender As System.Object, e As System.EventArgs) Handles tsbInsert.Click
        ' A blank or whitespace-only barcode is ignored.
        If tstBarcode.Text.Trim = "" Then Return

        InsertItem(tstBarcode.Text.Trim)
    End Sub

    Private Sub tstBarcode_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tstBarcode.KeyUp
        ' Pressing Enter in the barcode box does the same as clicking the insert button.
        If e.KeyCode = Keys.Enter Then
            tsbInsert_Click(Nothing, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbDelete_Click(sender As System.Object, e As System.EventArgs) Handles tsbDelete.Click
        ' The tick just clicked is still being edited: it counts once committed.
        dgvItem.EndEdit()
        ' CBool of an unset check cell (Nothing) is False, so rows that were never ticked are
        ' excluded.
        Dim q = From dgvr As DataGridViewRow In dgvItem.Rows.Cast(Of DataGridViewRow)() _
                Where CBool(dgvr.Cells(ColChk.Name).Value) = True _
                Select CStr(dgvr.Cells(ColItemID.Name).Value)
        ' If nothing is ticked, nothing is removed.
        If q Is Nothing OrElse q.Count = 0 Then
            Return
        End If

        RemoveItems(q.ToList)
    End Sub

    Private Sub tsbClear_Click(sender As System.Object, e As System.EventArgs) Handles tsbClear.Click
        ' Resets both the list and the grid, so a later batch run and the duplicate check start
        ' from empty.
        itemlist = New List(Of ItemInfo)
        dgvItem.Rows.Clear()
    End Sub

    Private Sub tsbExport_Click(sender As System.Object, e As System.EventArgs) Handles tsbExport.Click
        ' With no rows there is nothing to export, so the save dialog is not shown.
        If dgvItem.Rows.Count = 0 Then
            Return
        End If

        ExportCSVFile()
    End Sub

    Private Sub dgvItem_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItem.CellClick
        ' A header-row click has RowIndex -1 and a row-header click has ColumnIndex -1; neither
        ' one refers to a cell.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If

        ' A click in the delete column removes only that row's item, through the same path used
        ' for ticked rows.
        If dgvItem.Columns(e.ColumnIndex).Name = ColDelete.Name Then
            RemoveItems(New String() {CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value)}.ToList)
        End If
    End Sub

    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        If dgvItem.Rows.Count = 0 Then
            Return
        End If

        ' At least one of the four changes must be ticked; otherwise there would be nothing to
        ' update.
        If chkLocation.Checked = False AndAlso chkLocation2.Checked = False AndAlso chkCollection.Checked = False AndAlso chkStatus.Checked = False Then
            MessageBox.Show("โปรดเลือก สถานที่จัดเก็บ และ/หรือ สถานที่จัดเก็บปัจจุบัน และ/หรือ คอลเล็คชัน และ/หรือ สถานะทรัพยากร", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The confirmation message lists only the ticked changes, using the names shown in the
        ' combo boxes.
        Dim msg As String = "คุณต้องการเปลี่ยน" & vbNewLine
        If chkLocation.Checked Then msg &= "สถานที่จัดเก็บเป็น " & cmbLocation.Text & vbNewLine
        If chkLocation2.Checked Then msg &= "สถานที่จัดเก็บปัจจุบันเป็น " & cmbLocation2.Text & vbNewLine
        If chkCollection.Checked Then msg &= "คอลเล็คชันเป็น " & cmbCollection.Text & vbNewLine
        If chkStatus.Checked Then msg &= "สถานะทรัพยากรเป็น " & cmbItemStatus.Text & vbNewLine
        msg &= "ใช่หรือไม่"

        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If

        ' All four ids are read here; the unticked ones are replaced by "" below so that
        ' UpdateItems leaves those columns unchanged.
        Dim location As String = cmbLocation.SelectedValue.ToString
        Dim collection As String = cmbCollection.SelectedValue.ToString
        Dim itemstatus As String = cmbItemStatus.SelectedValue.ToString
        Dim location2 As String = cmbLocation2.SelectedValue.ToString

        ' The whole itemlist is updated, not just ticked rows. ToList passes a new list that holds
        ' the same ItemInfo objects.
        If UpdateItems(itemlist.ToList _
                       , If(chkLocation.Checked = True, location, "") _
                       , If(chkLocation2.Checked = True, location2, "") _
                       , If(chkCollection.Checked = True, collection, "") _
                       , If(chkStatus.Checked = True, itemstatus, "")) = True Then
            ' The grid is rebuilt only when UpdateItems returns True, so it shows the values now
            ' stored in the database.
            ReloadItems(itemlist.ToList)
        End If
    End Sub

    ''' <summary>
    ''' Reads barcodes from the first column of the first sheet, or one per line for text files; any
    ''' other extension yields no barcodes. A read error shows its message and adds nothing. Each
    ''' remaining barcode goes through InsertItem, so every duplicate or missing barcode shows its
    ''' own warning.
    ''' </summary>
    Private Sub tsbImport_Click(sender As System.Object, e As System.EventArgs) Handles tsbImport.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filename As String = OpenFileDialog1.FileName
            Dim lstBarcode As New List(Of String)
            Select Case path.GetExtension(filename)
                Case ".xls"
                    Dim doc As CompoundDocument = Nothing
                    Try
                        doc = CompoundDocument.Open(filename)
                        Dim stream As Byte() = doc.GetStreamData("Workbook")

                        ' If the file has no Workbook stream, the import ends without a message.
                        If stream Is Nothing Then
                            doc.Close()
                            Return
                        End If

                        Dim workbook As Workbook = WorkbookDecoder.Decode(New System.IO.MemoryStream(stream))
                        ' This library numbers sheets, rows and columns from 0.
                        Dim worksheet = workbook.Worksheets(0)
                        For i As Integer = 0 To worksheet.Cells.LastRowIndex
                            lstBarcode.Add(worksheet.Cells(i, 0).Value)
                        Next

                        doc.Close()
                    Catch ex As Exception
                        If doc IsNot Nothing Then doc.Close()
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End Try
                Case ".xlsx"
                    Try
                        Dim finfo As FileInfo = New FileInfo(filename)
                        Using xlPackage = New OfficeOpenXml.ExcelPackage(finfo)
                            ' Sheets, rows and columns are numbered from 1 here, so this reads the
                            ' same first sheet and first column as the .xls branch.
                            Dim worksheet = xlPackage.Workbook.Worksheets(1)
                            Dim totalRows = worksheet.Dimension.End.Row
                            For i As Integer = 1 To totalRows
                                lstBarcode.Add(worksheet.Cells(i, 1).Value)
                            Next
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End Try
                Case ".csv", ".txt"
                    Try
                        Using sr As New StreamReader(filename)
                            While Not sr.EndOfStream
                                lstBarcode.Add(sr.ReadLine())
                            End While
                            sr.Close()
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End Try
            End Select
            ' Removes null cells and blank lines before lookup, so empty rows in the file cause no
            ' "not found" warnings.
            lstBarcode.RemoveAll(Function(o As String) o Is Nothing OrElse o.Trim = "")
            For Each barcode As String In lstBarcode
                ' Each barcode opens and closes its own connection inside InsertItem.
                InsertItem(barcode.Trim)
            Next
        End If
    End Sub

End Class
