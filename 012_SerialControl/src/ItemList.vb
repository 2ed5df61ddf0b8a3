' Shows the items of one bibliographic record in a paged grid, with an optional storage-location
' filter, and lets the user edit or delete single items. The constructor fills the location list,
' sets the page size and loads page 1. loadItem builds the page query from the chosen location,
' page size and page number, fills the grid, then counts matching items to set the page total and
' the navigation buttons. The fields pageNo1, pageMax and totalRecord hold paging state shared by
' loadItem and by the page-size, location and navigation handlers. Deleting an item removes it,
' clears its references in check-in records and writes a history row.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik.Validating
Imports BelsaVik.Forms
Imports BelsaVik.Strings
Imports BelsaVik.Dates
Imports BelsaVik.FileHandling
Imports BelsaVik.Equipment

Public Class ItemList

    Private Const formID As Integer = 35
    Private strSQL As String
    Private bibid As String
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode

    Private _bibid As String
    Private FC As New SRLFunction
    Private Comm As OracleCommand
    Private DR As OracleDataReader
    Private DR1 As OracleDataReader
    Private DS As DataSet
    Private DA As OracleDataAdapter
    Private dtLocation As DataTable
    ''' <summary>
    ''' Paging state is written by loadItem and read by the handlers, so they must run after at
    ''' least one load.
    ''' </summary>
    Private pageNo1 As Integer = 1
    Private pageMax As Integer = 1
    Private totalRecord As Integer = 0

    ''' <summary>
    ''' The location list and the page size must be set before loadItem runs, because loadItem reads
    ''' both controls to build its query.
    ''' </summary>
    Public Sub New(ByVal bID As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _bibid = bID

        ' ที่เลือกจัดเก็บ
        loadAllfilter()
        ' จำนวนต่อหน้า
        tscPage1.SelectedIndex = 0
        loadItem(pageNo1)
    End Sub
    Private Sub loadAllfilter()
        ' The culture setting picks the English or the Thai location name. Only locations with
        ' status '1' appear, and id '99' is left out.
        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
            strSQL = "select locationid, locationinitial||' - '||locationnameeng locationname "
            strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnameeng) "
        Else
            strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
            strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnamethai) "
        End If

        Dim DB As New DbExecute()
        dtLocation = DB.GetRows(strSQL)
        If dtLocation Is Nothing Then
            Dim errMsg As String = DB.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, 1) & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' The "all" entry with id "0" goes in at index 0, so it is selected first, and loadItem
        ' treats index 0 as no location filter.
        Dim newRow As DataRow = dtLocation.NewRow()
        newRow("locationid") = "0"
        newRow("locationname") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ทั้งหมด")
        dtLocation.Rows.InsertAt(newRow, 0)
        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dtLocation

    End Sub

    Private Sub loadItem(ByVal page As Integer)
        Dim pageRange As Integer
        Dim DB As New DbExecute
        Dim dt As New DataTable
        pageNo1 = page
        dt.Rows.Clear()
        ' An empty page-size box falls back to 20 rows per page.
        If tscPage1.Text = "" Then
            pageRange = 20
        Else
            pageRange = CInt(tscPage1.Text)
        End If
        strSQL = "select * from (select rownum rnum, a.* from "
        ' The Thai location name is shown when present; otherwise nvl falls back to the English
        ' name.
        strSQL &= "(select i.ITEMID, c.COLLECTIONNAME, nvl(b.locationnamethai, b.locationnameeng) locationname,i.BARCODE,"
        strSQL &= " s.ITEMSTATUSNAME, i.UNIT, i.COPY,'' as no,a.ITEMCLASSNAME"
        strSQL &= " from LIB_ITEM i, LIB_COLLECTION c, LIB_ITEMSTATUS s, LIB_ITEMCLASS a, LIB_LOCATION b"
        strSQL &= " where(i.COLLECTIONID = c.COLLECTIONID)"
        strSQL &= " and (i.ITEMSTATUSID = s.ITEMSTATUSID)"
        strSQL &= " and (i.ITEMCLASSID = a.ITEMCLASSID)"
        ' ที่เลือกจัดเก็บ
        If cmbLocation.SelectedIndex Then
            strSQL &= "and b.locationid = '" & SqlText(cmbLocation.SelectedValue.ToString) & "' "
        End If
        strSQL &= " and (i.CurrentlocationID=b.LocationID)"
        strSQL &= " and (i.BIBID='" & SqlText(_bibid) & "')"
        ' Items whose barcode is '-' are left out here and in the count below.
        strSQL &= " and i.BARCODE<>'-'"
        ' Takes the first run of digits in UNIT that starts with a nonzero digit and left-pads it
        ' to ten characters. The text sort then follows the number, so "v.12" sorts above "v.9".
        ' Ties are ordered by collection name.
        strSQL &= " order by LPAD(TO_CHAR(TO_NUMBER(UPPER(TRIM( REGEXP_SUBSTR (""UNIT"",'([1-9][0-9]*)'))))),10) desc ,COLLECTIONNAME"
        strSQL &= ") a "
        ' rownum is assigned over the already ordered inner query, so pages follow that order. For
        ' page 3 at 20 per page, the bounds are 41 and 60.
        strSQL &= ") where rnum between " & (pageNo1 - 1) * pageRange + 1 & " And " & (pageNo1 * pageRange)
        dt = DB.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg As String = DB.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, 1) & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If
        dgvItem.Rows.Clear()
        ' Positions 6 and 8 are UNIT and no in the query's column order, with rnum at 0. The rows
        ' are then read in order of the no column.
        dt = FC.Sorting(dt, 6, 8)
        Dim sortedRows As DataRow() = dt.Select("", "no")
        Dim row As DataRow
        For Each row In sortedRows
            dgvItem.Rows.Add(1)
            With dgvItem.Rows(dgvItem.Rows.Count - 1)
                .Cells("ColBarcode").Value = row.Item("barcode").ToString
                .Cells("ColLocation").Value = row.Item("locationname").ToString
                .Cells("ColUnit").Value = row.Item("unit").ToString
                .Cells("ColCopy").Value = row.Item("copy").ToString
                .Cells("ColType").Value = row.Item("collectionname").ToString
                .Cells("ColStatus").Value = row.Item("itemstatusname").ToString
                .Cells("ColItemID").Value = row.Item("itemid").ToString

            End With
            ' The grid is re-sorted on its unit column, descending, after each row is added, so
            ' the grid's own sort sets the order on screen.
            dgvItem.Sort(dgvItem.Columns("ColUnit"), System.ComponentModel.ListSortDirection.Descending)
        Next
        ' Counts distinct items with the same record, location and barcode conditions. Unlike the
        ' page query, it does not join the collection, status or class tables.
        strSQL = "Select count(distinct a.itemid) from lib_item a,lib_location b "
        strSQL &= "where a.bibid = '" & SqlText(_bibid) & "' "
        If cmbLocation.SelectedIndex Then
            strSQL &= "and b.locationid = '" & SqlText(cmbLocation.SelectedValue.ToString) & "' "
        End If
        strSQL &= "and a.currentlocationid = b.locationID and a.barcode  <>'-'"
        totalRecord = DB.ExecuteScalar(strSQL)
        lblCountItem.Text = "รายการทรัพยากรที่มี " & "(" & FormatNumber(totalRecord, 0).ToString & " รายการ)"
        ' For example, 45 items at 20 per page gives ceiling(2.25) = 3 pages. With no items the
        ' result is 0, which is raised to 1 so the label reads "/ 1".
        pageMax = CInt(Math.Ceiling(totalRecord / pageRange))
        If pageMax = 0 Then
            pageMax = 1
        End If
        Me.tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
        Me.tstCurrentPage.Text = pageNo1.ToString("#,##0")
        Me.tstCurrentPage.Width = tslTotalPage.Width
        ' The buttons are enabled only inside 1..pageMax, so Navigate1_Click cannot step past
        ' either end.
        Me.tsbFirst1.Enabled = pageNo1 > 1
        Me.tsbPrev1.Enabled = pageNo1 > 1
        Me.tsbNext1.Enabled = pageNo1 < pageMax
        Me.tsbLast1.Enabled = pageNo1 < pageMax
    End Sub

    Public Sub deleteItem(ByVal itemid As String())
        ' Each id is quote-doubled, and the ids are joined into one IN list: {"A","B"} gives
        ' in('A', 'B').
        strSQL = "select itemstatusid, barcode, itemid from lib_item where itemid in('" & Join(Array.ConvertAll(itemid, AddressOf SqlText), "', '") & "') "
        Dim DB As New DbExecute
        Dim dt As New DataTable
        dt = DB.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg As String = DB.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, 1) & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If
        For Each row As DataRow In dt.Rows
            ' Only items with status "1" are deleted. Every other item gets a message naming its
            ' barcode, and the loop goes on with the next id.
            If row("itemstatusid").ToString <> "1" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, 2) & vbNewLine & "ทรัพยากรบาร์โค๊ด """ & row("barcode").ToString & """ มีการใช้งานอยู่ ไม่สามารถลบได้ ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                strSQL = "delete from lib_item where itemid='" & SqlText(row("itemid").ToString) & "'"
                DB.Execute(strSQL)
                Dim delErr As String = DB.GetError
                If delErr <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, 3) & vbNewLine & delErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' If the delete fails, the reference clearing and the history row are skipped
                    ' for that item.
                    Continue For
                End If
                'update ให้ itemid เป็นค่าว่างด้วยถ้าเจอ itemidที่ถูกลบแล้ว
                strSQL = "update lib_srlcheckinitem set  itemid = null where itemid='" & SqlText(row("itemid").ToString) & "'"
                DB.Execute(strSQL)
                ' Server time is formatted as date and time separated by one space, and the split
                ' gives arr(0) as the date and arr(1) as the time for the history row.
                Dim arr() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)
                strSQL = "insert into lib_itemhistory(itemid, dateact, timeact, officerid "
                strSQL &= ", catactid, locationid) "
                strSQL &= "values('" & SqlText(row("itemid").ToString) & "', '" & arr(0) & "', '" & arr(1) & "', '" & BelsaVik.Member.Users.UserID & "' "
                ' The history row records action '7' with the current user and the configured
                ' location.
                strSQL &= ", '7', '" & BelsaVik.Library.LibConfig.LocationID & "')"
                DB.Execute(strSQL)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub dgvItem_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvItem.RowPrePaint
        ' The row number comes from the row index at paint time, so it restarts at 1 on each page.
        ' It is written only when it differs, so a repaint does not keep setting the same value.
        If Not Equals(dgvItem.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvItem.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    Private Sub cmbLocation_SelectionChangeCommit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectionChangeCommitted
        ' Reloads the current page under the new location filter.
        loadItem(pageNo1)
        ' loadItem has set pageMax for the chosen location; a page past it is reloaded as the last.
        If pageMax < pageNo1 Then loadItem(pageMax)
    End Sub

    Private Sub tscPage1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscPage1.SelectedIndexChanged
        ' At construction the grid is still empty when the page size is first set, so this handler
        ' does nothing then, and the constructor's own loadItem loads page 1.
        If dgvItem.Rows.Count > 0 Then
            ' The page count is recomputed for the new size before reloading. For example, 45
            ' items at 50 per page gives 1 page, so page 3 drops to page 1.
            pageMax = CInt(Math.Ceiling(totalRecord / CInt(tscPage1.Text)))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo1 Then pageNo1 = pageMax
            loadItem(pageNo1)
        End If
    End Sub

    Private Sub Navigate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst1.Click, tsbPrev1.Click, tsbNext1.Click, tsbLast1.Click
        Me.Cursor = Cursors.WaitCursor
        Select Case True
            Case sender Is Me.tsbFirst1
                pageNo1 = 1
            Case sender Is Me.tsbPrev1
                pageNo1 -= 1
            Case sender Is Me.tsbNext1
                pageNo1 += 1
            Case sender Is Me.tsbLast1
                pageNo1 = pageMax
        End Select

        loadItem(pageNo1)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItem.CellClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If

        Select Case dgvItem.Columns(e.ColumnIndex).Name
            Case dgvItem.Columns("ColEdit").Name

                Dim frm As Form
                frm = New FrmSrlItem(_bibid, dgvItem.CurrentRow.Cells("ColItemID").Value.ToString, "", "", BelsaVik.OpenMode.Edit)
                ' The grid is reloaded only when the edit form returns OK.
                If frm.ShowDialog = DialogResult.OK Then
                    loadItem(pageNo1)
                End If

            Case dgvItem.Columns("ColDel").Name
                Dim msg1 As String = String.Format("ท่านต้องการลบรายการทรัพยากร ""{0}"" ใช่หรือไม่", dgvItem.CurrentRow.Cells("ColBarcode").Value.ToString)
                If MessageBox.Show(msg1, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' ถ้ายืนยัน ให้ Delete
                    deleteItem(New String() {dgvItem.Rows(e.RowIndex).Cells("ColItemID").Value})
                    ' reload data in data gird
                    loadItem(pageNo1)
                End If

        End Select
    End Sub
End Class
