' Lists the authority record types that have incomplete records, with a count for each, and lets
' the user page through the records of a chosen type and open any of them for editing. On load,
' the type grid is filled from lib_authincomplete. Double-clicking a type counts its records with
' status '1', works out the page count and shows the first page. Paging state lives in the toolbar
' controls, with tscPage holding the page size and tstPageNo the page number. Each navigation
' handler rewrites them before calling ShowSelectType, which reads them back into the fields.
Imports BelsaVik.Database, BelsaVik

Public NotInheritable Class FrmDash
    Inherits _inheritForm

    Dim strSQL As String = ""
    Dim dt As DataTable
    Dim dict As Dictionary(Of String, String)
    ''' <summary>
    ''' Chooses which name column fills the type grid. Only "en" and "th" are handled, so any other
    ''' value leaves the grid empty. Refresh sets it from getMessage("th").
    ''' </summary>
    Dim Word_Lang As String = "th"

    Dim CurrentPage As Integer = 1
    Dim RecordPerPage As Integer = 20
    Dim RowCount As Integer = 0
    ''' <summary>
    ''' Stays False until a type is double-clicked, so paging controls changed before that load no
    ''' records. ShowSelectType needs a selected type row to build its query.
    ''' </summary>
    Dim StartShowRecord As Boolean = False
    ''' <summary>
    ''' Set by CalculatePage, and zero when the chosen type has no records.
    ''' </summary>
    Dim MaxPage As Integer = 0

    Private Sub FrmDash_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowIncomplete()
    End Sub

    Private Sub FrmDash_Shown(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Re-applies translated captions to the form, both grids and the toolbar through getMessage,
    ''' and rebuilds the result label from the current RowCount.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Me.Text = getMessage("รายการระเบียนหลักฐานที่ไม่สมบูรณ์")

        Word_Lang = getMessage("th")

        'Change Language

        grpIncompleteType.Text = getMessage("ระเบียนที่ไม่สมบูรณ์จำแนกตามประเภท")

        dbvIncompleteType.Columns("incompRec").HeaderText = getMessage("ประเภท")
        dbvIncompleteType.Columns("incompNumber").HeaderText = getMessage("จำนวน")

        dgvSearchAuth.Columns("ColAuthTag").HeaderText = getMessage("เขตข้อมูล")
        dgvSearchAuth.Columns("ColAuthID").HeaderText = getMessage("หมายเลขระเบียน")

        grpResult.Text = getMessage("ผลการสืบค้น")

        tslKeyword.Text = getMessage("สืบค้น") & ": "
        tslResult.Text = getMessage("ผลการสืบค้น") & ": " & RowCount.ToString("#,##0") & " " & getMessage("ระเบียน")

        ToolStripLabel1.Text = getMessage("แสดง")
        ToolStripLabel2.Text = getMessage("ระเบียน")
    End Sub

    Private Sub ShowIncomplete()
        dbvIncompleteType.Rows.Clear()

        ' The count column is aliased so both language branches read it by the same name. The type
        ' ID is added as each row's third value, for the later queries.
        strSQL = " select typeid, countauth as count, typenamethai, typenameeng"

        strSQL &= " from lib_authincomplete"

        Dim db As DbExecute = New DbExecute
        dt = db.GetRows(strSQL)

        Dim int As Integer = 0

        Select Case Word_Lang
            Case "en"
                For Each dr As DataRow In dt.Rows
                    ' The text value is converted implicitly to Integer so it can be formatted
                    ' with group separators, e.g. 1234 becomes "1,234".
                    int = dr.Item("count").ToString
                    dbvIncompleteType.Rows.Add(dr.Item("typenameeng").ToString, int.ToString("#,##0"), dr.Item("typeid").ToString)
                Next

            Case "th"
                For Each dr As DataRow In dt.Rows
                    int = dr.Item("count").ToString
                    dbvIncompleteType.Rows.Add(dr.Item("typenamethai").ToString, int.ToString("#,##0"), dr.Item("typeid").ToString)
                Next
        End Select

        ' Seeds the paging controls from the field defaults (20 per page, page 1), which
        ' ShowSelectType later parses back.
        tscPage.Text = RecordPerPage
        tstPageNo.Text = CurrentPage
    End Sub

    Private Sub ShowSelectType()
        If Not StartShowRecord Then
            Exit Sub
        End If

        RecordPerPage = tscPage.Text
        CurrentPage = tstPageNo.Text

        ' Button state follows position: page 1 of 3 enables only Next and Last, and page 3 of 3
        ' enables only First and Prev. When MaxPage is 0 (no records), page 1 matches neither
        ' branch and the buttons keep their previous state.
        If CurrentPage < MaxPage Then
            tsbNext.Enabled = True
            tsbLast.Enabled = True
            If CurrentPage > 1 Then
                tsbPrev.Enabled = True
                tsbFirst.Enabled = True
            ElseIf CurrentPage = 1 Then
                tsbFirst.Enabled = False
                tsbPrev.Enabled = False
            End If
        ElseIf CurrentPage = MaxPage Then
            tsbLast.Enabled = False
            tsbNext.Enabled = False
            If CurrentPage <> 1 Then
                tsbFirst.Enabled = True
                tsbPrev.Enabled = True
            Else
                tsbFirst.Enabled = False
                tsbPrev.Enabled = False
            End If
        End If

        ' Inclusive row range for the page, e.g. 20 per page on page 3 gives rows 41 to 60.
        Dim StrSta As Integer = RecordPerPage * (CurrentPage - 1) + 1
        Dim StrEnd As Integer = RecordPerPage * (CurrentPage - 1) + RecordPerPage

        strSQL = " Select * from "
        ' Rows are numbered outside the ordered inner query so that RNUM follows the sort order,
        ' and the outermost level keeps only this page's numbers.
        strSQL &= " (Select K.AUTHID,K.AUTHTAG, K.SEARCHRESULT, rownum as RNUM From"

        strSQL &= " (SELECT a.AUTHID, a.AUTHTAG, a.AUTHVIEWOPAC AS SEARCHRESULT From LIB_AUTHMAIN a"
        ' The type comes from the currently selected row of the type grid, with any single quote
        ' doubled before it is embedded.
        strSQL &= " Where a.typeid = '" & dbvIncompleteType.CurrentRow.Cells("incompTypeID").Value.ToString.Replace("'", "''") & "'"
        strSQL &= " And authstatus = '1'"
        strSQL &= " ORDER BY SUBSTR(AUTHVIEWOPAC, 0, 9) ASC" & _
                  ") K) Where RNUM between '" & StrSta & "' And '" & StrEnd & "'"


        Dim db As DbExecute = New DbExecute
        dt = db.GetRows(strSQL)

        dgvSearchAuth.Rows.Clear()
        Dim no As Integer = 1

        Dim incomplete_ As String = "Not completed"
        Dim incomplete_t As String = ""

        For Each dr As DataRow In dt.Rows
            ' RNUM fills the first column, so the numbering continues across pages instead of
            ' restarting at 1.
            dgvSearchAuth.Rows.Add(dr.Item("RNUM").ToString, dr.Item("AUTHTAG").ToString, _
                                   dr.Item("AUTHID").ToString, dr.Item("SEARCHRESULT").ToString _
                                   )

        Next

    End Sub

    Private Sub CalculatePage()
        tstPageNo.Text = "1"
        ' Also resets the page to 1. For example, 45 records at 20 per page gives Ceiling(2.25) =
        ' 3 pages.
        Dim numMultipler As Double = Math.Ceiling(RowCount / CInt(tscPage.Text))
        MaxPage = numMultipler

        tslAllPage.Text = "/ " & MaxPage.ToString()
    End Sub

    Private Sub dbvIncompleteType_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbvIncompleteType.CellDoubleClick
        strSQL = "SELECT COUNT(AUTHID) as C_AUTH"

        strSQL &= " FROM LIB_AUTHMAIN"
        strSQL &= " WHERE TYPEID = '" & dbvIncompleteType.CurrentRow.Cells("incompTypeID").Value.ToString.Replace("'", "''") & "'"
        strSQL &= " AND AUTHSTATUS = '1'"

        Dim db As DbExecute = New DbExecute()
        ' Counts only records with status '1', the same filter ShowSelectType uses, so MaxPage
        ' matches the rows it can fetch.
        RowCount = db.GetResult(strSQL)
        CalculatePage()

        ' Must be set before ShowSelectType is called, or that method exits without loading
        ' anything.
        StartShowRecord = True
        tslResult.Text = "ผลการสืบค้น: " & RowCount.ToString("#,##0") & "รายการ"
        tslKeyword.Text = getMessage("สืบค้น") & ": " & dbvIncompleteType.CurrentRow.Cells("incompRec").Value.ToString

        ShowSelectType()
    End Sub

    Private Sub dgvSearchAuth_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick
        Dim indexCol As Integer = dgvSearchAuth.CurrentCell.ColumnIndex

        ' Only the edit column reacts to a single click, and other columns do nothing here.
        Select Case indexCol
            Case ColAuthEdit.Index
                Dim frmWorkSheet As FrmWorksheet = New FrmWorksheet("edit", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString(), False)
                frmWorkSheet.Text = "แก้ไขระเบียน : " & dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
                frmWorkSheet.TopLevel = False
                ' The worksheet opens in edit mode for the clicked record's ID, as a non-top-level
                ' MDI child of this form's parent.
                frmWorkSheet.MdiParent = Me.ParentForm
                frmWorkSheet.Show()

        End Select
    End Sub

    Private Sub dgvSearchAuth_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        If dgvSearchAuth.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The edit icon column already opens the worksheet on its single click.
        If e.ColumnIndex = ColAuthEdit.Index Then
            Exit Sub
        End If
        Dim frmWorkSheet As FrmWorksheet = New FrmWorksheet("edit", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString(), False)
        frmWorkSheet.Text = "แก้ไขระเบียน : " & dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
        frmWorkSheet.TopLevel = False
        frmWorkSheet.MdiParent = Me.ParentForm
        frmWorkSheet.Show()
    End Sub

    ''' <summary>
    ''' Changing the page size recalculates the page count and restarts at page 1.
    ''' </summary>
    Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
        CalculatePage()
        ShowSelectType()
    End Sub

    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsbNext.Click
        ' The page number is kept only in the text box, so ShowSelectType picks up the new value
        ' from there.
        tstPageNo.Text = CInt(tstPageNo.Text) + 1
        ShowSelectType()
    End Sub

    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click
        tstPageNo.Text = MaxPage
        ShowSelectType()
    End Sub

    Private Sub tsbPrev_Click(sender As Object, e As EventArgs) Handles tsbPrev.Click
        tstPageNo.Text = CInt(tstPageNo.Text) - 1
        ShowSelectType()
    End Sub

    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click
        tstPageNo.Text = "1"
        ShowSelectType()
    End Sub
End Class
