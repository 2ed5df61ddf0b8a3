' Lists bibliographic records whose status id is '3' in a paged grid, optionally filtered by
' material type, and opens the MARC editor for a chosen record. Every grid load goes through
' loadPreCat, which reads the shared fields pageNo and perpage, fetches one page plus a total
' count, fills dgvPreCat and sets the navigation buttons from pageMax. The toolbar handlers only
' change pageNo, perpage or mtype and then call loadPreCat again. Refresh fills the material-type
' combo, and the grid reloads through the combo and page-size selection handlers.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public NotInheritable Class FrmPreCatalog

    Const formID As Integer = 3

    ''' <summary>
    ''' Current material-type filter; "0" matches the placeholder row added by loadMaterialType and
    ''' means no filter.
    ''' </summary>
    Private mtype As String = "0"
    Private pageNo As Integer = 1
    ''' <summary>
    ''' Stays -1 until the first load sets it from the row count; after a load it is at least 1.
    ''' </summary>
    Private pageMax As Integer = -1
    Private perpage As Integer = 20

    ''' <summary>
    ''' Selecting the first page-size entry can raise tscPage_SelectedIndexChanged, which reads
    ''' perpage from the combo text and loads page one.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tscPage.SelectedIndex = 0
    End Sub

    Public Overrides Sub Refresh()
        Me.Cursor = Cursors.WaitCursor
        loadMaterialType()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads page pageNo of the list. With pageNo 3 and perpage 20, RowStart is 41 and RowStop is
    ''' 60. The mtype parameter hides the field of the same name.
    ''' </summary>
    Private Sub loadPreCat(ByVal mtype As String)

        Dim totalRow As Integer = 0

        Dim strSql As String
        Dim db As New DbExecute

        ' Oracle numbers rows with rownum after the inner order by is applied, so the numbering
        ' follows bibid descending and the outer filter cuts out one page window.
        strSql = "select * from (select rownum rnum, a.* from "
        strSql += "( "
        strSql += "select a.title, a.author, a.bibid from lib_bibinfo a "
        strSql += "where a.bibstatusid='3' "
        If mtype <> "0" Then
            strSql += "and a.mattypeid=:Mattype "
        End If
        strSql += "order by a.bibid desc "
        strSql += ") a "
        strSql += ") where rnum between :RowStart and :RowStop "
        Dim lstprm As New List(Of SQLParam)
        ' :Mattype is added only when the SQL text contains it, so the parameter list matches the
        ' placeholders.
        If mtype <> "0" Then lstprm.Add(New SQLParam(":Mattype", mtype, OracleDbType.Varchar2, 100))
        lstprm.Add(New SQLParam(":RowStart", (((pageNo - 1) * perpage) + 1).ToString, OracleDbType.Varchar2, 100))
        lstprm.Add(New SQLParam(":RowStop", (pageNo * perpage).ToString, OracleDbType.Varchar2, 100))
        Dim dt As DataTable = db.GetRows(strSql, lstprm.ToArray)
        If dt Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbNewLine & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        strSql = "select count(a.bibid) from lib_bibinfo a "
        strSql += "where a.bibstatusid='3' "
        If mtype <> "0" Then
            strSql += "and a.mattypeid=:Mattype "
        End If
        ' Uses the same filter as the page query but without paging, so the count covers the full
        ' result. When there is no filter, no parameter is passed.
        totalRow = db.ExecuteScalar(strSql, If(mtype <> "0", New SQLParam(":Mattype", mtype, OracleDbType.Varchar2, 100), Nothing))

        dgvPreCat.Rows.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            dgvPreCat.Rows.Add(1)
            With dgvPreCat.Rows(dgvPreCat.Rows.Count - 1)
                ' The running number continues across pages: on page 3 at 20 per page, the first
                ' row shows 41.
                .Cells(ColNo.Name).Value = (((pageNo - 1) * perpage) + i + 1).ToString("#,##0")
                .Cells(ColTitle.Name).Value = dt.Rows(i)("title").ToString
                .Cells(ColAuthor.Name).Value = dt.Rows(i)("author").ToString
                .Cells(ColBibID.Name).Value = dt.Rows(i)("bibid").ToString
            End With
        Next
        ' For example, 45 rows at 20 per page gives 2.25, rounded up to 3. Zero rows gives 0,
        ' which is forced to 1 so the label reads "/ 1".
        pageMax = Math.Ceiling(totalRow / perpage)
        If pageMax = 0 Then pageMax = 1
        tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage.Text = pageNo.ToString("#,##0")
        tstCurrentPage.Width = tslTotalPage.Width
        ' First and Prev are enabled only past page 1, and Next and Last only before pageMax. This
        ' keeps Navigate_Click's step within the loaded range.
        tsbFirst.Enabled = (pageNo > 1)
        tsbPrev.Enabled = (pageNo > 1)
        tsbNext.Enabled = (pageNo < pageMax)
        tsbLast.Enabled = (pageNo < pageMax)
    End Sub

    Private Sub loadMaterialType()
        Dim strSql As String
        Dim dt As System.Data.DataTable
        Dim db As New BelsaVik.Database.DbExecute

        strSql = "select mattypeid, mattypename from lib_materialtype order by mattypename"
        dt = db.GetRows(strSql)
        If dt Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & vbNewLine & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' A placeholder row with id "0" is inserted at the top, so the combo can start on the
        ' unfiltered choice that loadPreCat checks for.
        Dim nr As DataRow = dt.NewRow
        nr("mattypeid") = "0"
        nr("mattypename") = "[ทั้งหมด]"
        dt.Rows.InsertAt(nr, 0)
        With tscMattype.ComboBox
            .DisplayMember = "mattypename"
            .ValueMember = "mattypeid"
            .DataSource = dt
        End With
    End Sub

    Private Sub dgvPreCat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPreCat.CellClick
        ' Clicks on the header row or the row-header column carry index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        If ColEdit.DisplayIndex = e.ColumnIndex Then
            Dim bibId As String = CStr(dgvPreCat.Rows(e.RowIndex).Cells(ColBibID.Name).Value)
            ' Reuses an editor child of MainForm that is already open for the same BibID instead
            ' of opening a second one.
            Dim frm As Form = MainForm.MdiChildren.FirstOrDefault(Function(fm) TypeOf (fm) Is FrmMarcEditor AndAlso CType(fm, FrmMarcEditor).BibID = bibId)
            If frm Is Nothing Then
                Dim fmMarcEditor As New FrmMarcEditor(RecordSource.Catalog)
                fmMarcEditor.getForm(bibId, OpenBibMode.Edit)
                fmMarcEditor.MdiParent = MainForm
                fmMarcEditor.WindowState = FormWindowState.Maximized
                fmMarcEditor.Show()
            Else
                frm.Select()
            End If
        End If
    End Sub

    Private Sub dgvPreCat_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPreCat.CellDoubleClick
        ' A double-click on any cell is forwarded as a click on the edit column of the same row.
        dgvPreCat_CellClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(dgvPreCat.Columns(ColEdit.Name).Index, e.RowIndex))
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        ' Keeps the filter and page size but returns to the first page.
        pageNo = 1
        loadPreCat(mtype)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Navigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        Me.Cursor = Cursors.WaitCursor
        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select
        loadPreCat(mtype)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tstCurrentPage_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tstCurrentPage.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Dim page As Integer
            ' NumberStyles.Number accepts thousands separators, so text shown as "1,200" parses
            ' back. Out-of-range values are clamped: 0 or less becomes 1, and above pageMax
            ' becomes pageMax. Before any load pageMax is -1, and Math.Abs turns it into 1.
            If Integer.TryParse(tstCurrentPage.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstCurrentPage.Text = "1"
                ElseIf page > pageMax Then
                    tstCurrentPage.Text = Math.Abs((pageMax)).ToString("#,##0")
                End If
                pageNo = tstCurrentPage.Text
                loadPreCat(mtype)
            Else
                ' Input that cannot be parsed is replaced by the current page number.
                tstCurrentPage.Text = pageNo.ToString("#,##0")
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        pageNo = 1
        ' The page size comes from the combo text. Changing it resets to page 1, since old page
        ' numbers no longer cover the same rows.
        perpage = tscPage.Text
        loadPreCat(mtype)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tscMattype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscMattype.SelectedIndexChanged
        ' SelectedValue is the mattypeid of the chosen row, "0" for the placeholder row.
        mtype = tscMattype.ComboBox.SelectedValue
        Me.Cursor = Cursors.WaitCursor
        pageNo = 1
        loadPreCat(mtype)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSymbol_Click(sender As Object, e As EventArgs) Handles tsbSymbol.Click
    End Sub
End Class
