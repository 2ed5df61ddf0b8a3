' Lists bibliographic records whose items are still waiting to be cataloged (item status 15 with
' no barcode or no call number) in a paged grid, and opens a record's item list as an MDI child on
' request. Every trigger (refresh, the paging buttons, the page box, the page-size combo, closing
' an item list) first sets pageNo or perPage and then calls loadPreItem. loadPreItem fetches one
' page of grouped records, counts all matching records with the same filter, fills the grid and
' recomputes pageMax. The navigation handlers then rely on that pageMax.
Imports BelsaVik
Imports BelsaVik.Database

Public NotInheritable Class FrmPreItem
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 4

    Private pageNo As Integer = 1
    ''' <summary>
    ''' Stays -1 until the first load sets it to at least 1.
    ''' </summary>
    Private pageMax As Integer = -1
    Private perPage As Integer = 20

    Public Sub New()
        InitializeComponent()
        ' Changing the index from its unset state raises tscPage_SelectedIndexChanged, which reads
        ' perPage from the combo and performs the first load.
        tscPage.SelectedIndex = 0
    End Sub

    Public Overrides Sub Refresh()
        Me.Cursor = Cursors.WaitCursor
        loadPreItem()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub loadPreItem()

        Dim totalRow As Integer = 0 : Dim sql = "" : Dim db As New DbExecute
        ' The inner query groups items per record with the newest item ID first, the middle one
        ' numbers rows with ROWNUM, and the outer one keeps one window of rows.
        sql = "select * from (select rownum rnum, a.* from "
        sql &= "( "
        sql &= "select b.bibid, b.title, count(a.itemid) amount "
        sql &= "from lib_item a, lib_bibinfo b "
        sql &= "where a.bibid=b.bibid and bibstatusid in (1, 3) and (a.barcode is null or a.callno is null) and b.mattypeid<>2 and controlstatus='1' and a.itemstatusid='15' "
        sql &= "group by b.bibid, b.title order by max(itemid) desc "
        sql &= ") a "
        sql &= ") where rnum between :RowStart and :RowStop "
        ' The window bounds are 1-based and inclusive, so pageNo 3 with perPage 20 gives rows 41
        ' to 60.
        Dim dt = db.GetRows(sql, New SQLParam(":RowStart", (((pageNo - 1) * perPage) + 1).ToString(), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                            New SQLParam(":RowStop", (pageNo * perPage).ToString(), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim str As String = db.GetError
            If str <> "" Then
                ' The warning text starts with a code made from "02", the form ID and two fixed
                ' parts, followed by the database error.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & ControlChars.NewLine & str, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' This uses the same filter as the page query, and counting distinct bibid matches its
        ' grouping, so the page count fits the listed rows.
        sql = "select count(distinct b.bibid) "
        sql &= "from lib_item a, lib_bibinfo b "
        sql &= "where a.bibid=b.bibid and bibstatusid in (1, 3) and (a.barcode is null or a.callno is null) and b.mattypeid<>2 and controlstatus='1' and a.itemstatusid='15' "
        totalRow = db.ExecuteScalar(sql)
        dgvPreItem.Rows.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            dgvPreItem.Rows.Add(1)
            With dgvPreItem.Rows(dgvPreItem.Rows.Count - 1)
                ' Numbering continues across pages, so the first row on page 2 of 20 shows 21.
                .Cells(ColNo.Name).Value = (((pageNo - 1) * perPage) + i + 1).ToString("#,##0")
                .Cells(ColTitle.Name).Value = dt.Rows(i)("title").ToString
                .Cells(ColAmount.Name).Value = dt.Rows(i)("amount").ToString
                .Cells(ColBibID.Name).Value = dt.Rows(i)("bibid").ToString
            End With
        Next

        ' For example, 45 records at 20 per page gives 2.25, which rounds up to 3 pages. No
        ' records gives 0, which is raised to 1 so the label reads "/ 1".
        pageMax = Math.Ceiling(totalRow / perPage)
        If pageMax = 0 Then pageMax = 1
        tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage.Text = pageNo.ToString("#,##0")
        tstCurrentPage.Width = tslTotalPage.Width

        ' Disabling by position keeps the buttons from moving pageNo outside 1 to pageMax.
        tsbFirst.Enabled = (pageNo > 1)
        tsbPrev.Enabled = (pageNo > 1)
        tsbNext.Enabled = (pageNo < pageMax)
        tsbLast.Enabled = (pageNo < pageMax)

    End Sub

    Private Sub dgvPreItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPreItem.CellClick
        ' Clicks on header cells arrive with an index of -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        'แก้ไข
        If ColEdit.DisplayIndex = e.ColumnIndex Then
            Dim bibID As String = dgvPreItem.Rows(e.RowIndex).Cells(ColBibID.Name).Value
            ' Brings forward an item list already open for this record instead of opening a second
            ' one.
            Dim f = (From n As Form In BelsaVik.PublicVar.MainForm.MdiChildren Where TypeOf n Is Cataloging.FrmItemList AndAlso DirectCast(n, Cataloging.FrmItemList).getBibID = bibID).FirstOrDefault
            If f Is Nothing Then
                Dim frmItem As New Cataloging.FrmItemList
                frmItem.getForm(bibID)
                frmItem.MdiParent = BelsaVik.PublicVar.MainForm
                frmItem.WindowState = FormWindowState.Maximized
                ' When the item list closes, the grid reloads from page 1, so records whose items
                ' now have a barcode and a call number drop out.
                AddHandler frmItem.FormClosed, AddressOf ItemList_FormClosed
                frmItem.Show()
            Else
                f.Select()
            End If

        End If
    End Sub

    Private Sub dgvPreItem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPreItem.CellDoubleClick
        ' A double-click on any cell is passed on as a click on the edit column of the same row.
        dgvPreItem_CellClick(sender, New DataGridViewCellEventArgs(dgvPreItem.Columns(ColEdit.Name).Index, e.RowIndex))
    End Sub

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        pageNo = 1
        loadPreItem()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ItemList_FormClosed(sender As Object, e As FormClosedEventArgs)
        Me.Cursor = Cursors.WaitCursor
        pageNo = 1
        loadPreItem()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        Me.Cursor = Cursors.WaitCursor
        Select Case True
            Case sender Is tsbFirst : pageNo = 1
            Case sender Is tsbPrev : pageNo -= 1
            Case sender Is tsbNext : pageNo += 1
            Case sender Is tsbLast : pageNo = pageMax
        End Select
        loadPreItem()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tstCurrentPage_KeyUp(sender As Object, e As KeyEventArgs) Handles tstCurrentPage.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Dim page As Integer
            ' NumberStyles.Number accepts thousands separators such as "1,234", the same format
            ' the box displays. Values outside the range are clamped to 1 or pageMax before
            ' loading, and text that does not parse restores the current page.
            If Integer.TryParse(tstCurrentPage.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstCurrentPage.Text = "1"
                ElseIf page > pageMax Then
                    tstCurrentPage.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstCurrentPage.Text)
                loadPreItem()
            Else
                tstCurrentPage.Text = pageNo.ToString("#,##0")
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        pageNo = 1
        ' The page size comes from the combo's text, and paging restarts at 1 because the old page
        ' may be past the new last page.
        perPage = tscPage.Text
        loadPreItem()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSymbol_Click(sender As Object, e As EventArgs) Handles tsbSymbol.Click

    End Sub

End Class
