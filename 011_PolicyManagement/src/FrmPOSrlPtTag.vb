' Shows the serial registration templates stored in lib_srltemplate one page at a time, and lets
' the user add, edit and delete them. loadAllPat is the single refresh path. It counts the rows,
' recomputes the page count, clamps the current page, fetches that page's slice and rebuilds the
' grid and the navigation buttons. Adding, editing (through the edit column or a double-click) and
' deleting either open FrmSrlAddPattern or call deletePattern, then call loadAllPat so the grid
' matches the database again. Paging state lives in pageNo, pageMax and perPage, which the
' navigation buttons and the page box change before each reload.
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik.Library
Imports Oracle.ManagedDataAccess.Client
Public Class FrmPOSrlPtTag
    Inherits _inheritForm

    Private Const formID As Integer = 52
    Dim strSQL As String = ""
    Dim tagid As String = ""
    Dim subfieldid As String = ""
    Dim indicatorno As String = ""
    Dim indicatorcode As String = ""
    Dim dr As OracleDataReader
    Dim Comm As OracleCommand

    ''' <summary>
    ''' Display text that replaces the Chr(31) subfield delimiter stored in tmpdata.
    ''' </summary>
    Dim SubfieldCode As String = LibConfig.SubfieldCode

    ''' <summary>
    ''' Id of the last clicked row, or of the first row after a load, or empty when the page has no
    ''' rows.
    ''' </summary>
    Dim Tmpid As String = ""
    Dim cbHeader As DatagridViewCheckBoxHeader

    ''' <summary>
    ''' Row count from the last load. pageNo is 1-based, pageMax is kept at least 1, and perPage
    ''' sets the slice size.
    ''' </summary>
    Private totalRecord As Integer = 0
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private perPage As Integer = 20

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The custom header cell must exist before the first load, because loadAllPat resets its
        ' check state.
        cbHeader = New DatagridViewCheckBoxHeader
        ColPtChk.HeaderCell = cbHeader
        loadAllPat()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Overrides Sub Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the current page. If the count query fails, it shows the error and
    ''' leaves the grid cleared.
    ''' </summary>
    Private Sub loadAllPat()
        Dim ErrText As String = ""
        Dim Db As New DbExecute
        Tmpid = ""

        dgvPattern.Rows.Clear()
        TsPtAdd.Enabled = True
        TsPtdel.Enabled = False

        strSQL = "select count(tmpid) from lib_srltemplate"
        totalRecord = Db.GetResult(strSQL)
        ErrText = Db.GetError

        If ErrText = "" Then
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & ErrText, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        lblPt.Text = getMessage("รูปแบบที่มีทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))

        Dim pageAll As Integer = totalRecord
        ' Example: 45 rows / 20 = 2.25, and Ceiling gives 3 pages. With 0 rows Ceiling gives 0, so
        ' the next line forces 1.
        pageMax = Math.Ceiling(pageAll / perPage)
        If pageMax = 0 Then pageMax = 1
        ' Pulls pageNo back after deletions shrink the table. For example, on page 3 with only 40
        ' rows left, pageMax becomes 2 and pageNo follows.
        If pageMax < pageNo Then pageNo = pageMax

        ' The inner query sorts by tmpname before rownum is assigned, so the numbering follows
        ' name order. The outer filter then takes the page. For example, pageNo 2 gives rows 21 to
        ' 40.
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select tmpid,tmpname,tmpdata,tmptagid,indicator1,indicator2 from lib_srltemplate order by tmpname) a)"
        strSQL &= "where myrow between " & (pageNo - 1) * perPage + 1 & " and " & pageNo * perPage

        Dim dt As DataTable = Db.GetRows(strSQL)
        If dt Is Nothing Then
            ErrText = Db.GetError
            If ErrText = "" Then
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & ErrText, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each dr As DataRow In dt.Rows
            dgvPattern.Rows.Add(1)
            With dgvPattern.Rows(dgvPattern.Rows.Count - 1)
                .Cells("ColPtName").Value = dr("tmpname").ToString
                ' Shows the stored subfield delimiter as SubfieldCode so the tag data is readable
                ' in the grid.
                .Cells("ColPtDataTag").Value = dr("tmpdata").ToString.Replace(Chr(31), SubfieldCode)
                .Cells("ColPtTemId").Value = dr("tmpid").ToString
                .Cells("ColInd1").Value = dr("indicator1").ToString
                .Cells("ColInd2").Value = dr("indicator2").ToString
            End With
        Next

        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' First/Prev are enabled only after page 1 and Next/Last only before pageMax.
        ' Navigate_Click relies on this to keep pageNo in range.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        TsPtdel.Enabled = dgvPattern.Rows.Count > 0

        cbHeader.CheckState = False

        If dgvPattern.Rows.Count > 0 Then
            Tmpid = dgvPattern.Rows(0).Cells("ColPtTemId").Value.ToString
        End If

    End Sub

    ''' <summary>
    ''' Deletes each dictionary key as a template id through a bound parameter, opening and closing
    ''' the connection once per id. The names in the values are not used here. On the first failure
    ''' it shows the message and stops, and ids already deleted stay deleted. Callers reload the
    ''' grid afterwards.
    ''' </summary>
    Private Sub deletePattern(ByVal arPattern As Dictionary(Of String, String))
        Dim ErrText As String = ""
        Dim Db As New DbExecute

        For Each kvp As KeyValuePair(Of String, String) In arPattern
            strSQL = "delete from LIB_SRLTEMPLATE where TMPID=:tmpid"
            Comm = Nothing
            Try
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add(New OracleParameter("tmpid", kvp.Key))
                Comm.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            Finally
                ' Finally also runs on Exit For, so the command is disposed and the connection
                ' closed even after a failure.
                If Comm IsNot Nothing Then Comm.Dispose()
                Db.CloseConn()
            End Try
        Next
    End Sub

    Private Sub TsPtAdd_Click(sender As Object, e As EventArgs) Handles TsPtAdd.Click
        ' New-template mode: empty tag data and indicators, id 0 and a True flag. The edit paths
        ' pass the row's values and False.
        Dim FrmCatAddTemp As New FrmSrlAddPattern(853, "", "", "", 0, "", True)

        If FrmCatAddTemp.ShowDialog() = DialogResult.OK Then

            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllPat()

        End If
    End Sub

    Private Sub TsPtdel_Click(sender As Object, e As EventArgs) Handles TsPtdel.Click
        Dim arPattern As New Dictionary(Of String, String)

        ' Commits any pending checkbox edit, so a box the user has just ticked is counted.
        dgvPattern.EndEdit()
        For Each r As DataGridViewRow In dgvPattern.Rows

            If CBool(r.Cells("ColPtChk").Value) = True Then
                Dim patternId As String = r.Cells("ColPtTemId").Value.ToString
                Dim tmpname As String = r.Cells("ColPtName").Value.ToString
                ' Keyed by template id, so a repeated id would make Add throw.
                arPattern.Add(patternId, tmpname)
            End If
        Next

        If arPattern.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            Dim msg As String = getMessage("ท่านต้องการลบรูปแบบการลงทะเบียนจำนวน {0} รายการ ใช่หรือไม่", arPattern.Count)

            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                deletePattern(arPattern)
                loadAllPat()
            End If
        End If
    End Sub

    Private Sub dgvPattern_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPattern.CellClick
        ' A header click reports index -1, so there is no data row to act on.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If


        Tmpid = dgvPattern.CurrentRow.Cells("ColPtTemId").Value.ToString
        Dim tagName As String = dgvPattern.CurrentRow.Cells("ColPtDataTag").Value.ToString
        Dim tmpName As String = dgvPattern.CurrentRow.Cells("ColPtName").Value.ToString
        Dim ind1 As String = dgvPattern.CurrentRow.Cells("ColInd1").Value.ToString
        Dim ind2 As String = dgvPattern.CurrentRow.Cells("ColInd2").Value.ToString


        ' The column decides the action. The edit column opens the editor, the delete column
        ' confirms and deletes this one row, and any other column only updates Tmpid.
        Dim colName As String = dgvPattern.Columns(e.ColumnIndex).Name

        If colName = dgvPattern.Columns("ColPtEdit").Name Then

            ' CInt needs the id cell to hold a number.
            Dim FrmCatAddTemp As New FrmSrlAddPattern(853, tagName, ind1, ind2, CInt(Tmpid), tmpName, False)

            If FrmCatAddTemp.ShowDialog() = DialogResult.OK Then

                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadAllPat()

            End If


        ElseIf colName = dgvPattern.Columns("ColPtDel").Name Then

            Dim msg As String = getMessage("ท่านต้องการลบรูปแบบการลงทะเบียน ""{0}"" ใช่หรือไม่", dgvPattern.CurrentRow.Cells("ColPtName").Value.ToString)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim arPattern As New Dictionary(Of String, String)
                ' Reuses deletePattern with a one-entry dictionary, so the single delete and the
                ' bulk delete share the same error handling.
                arPattern.Add(dgvPattern.CurrentRow.Cells("ColPtTemId").Value.ToString, dgvPattern.CurrentRow.Cells("ColPtName").Value.ToString)

                deletePattern(arPattern)
                loadAllPat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on any data cell opens the same editor as the edit column.
    ''' </summary>
    Private Sub dgvPattern_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPattern.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        Tmpid = dgvPattern.CurrentRow.Cells("ColPtTemId").Value.ToString
        Dim tagName As String = dgvPattern.CurrentRow.Cells("ColPtDataTag").Value.ToString
        Dim tmpName As String = dgvPattern.CurrentRow.Cells("ColPtName").Value.ToString
        Dim ind1 As String = dgvPattern.CurrentRow.Cells("ColInd1").Value.ToString
        Dim ind2 As String = dgvPattern.CurrentRow.Cells("ColInd2").Value.ToString

        Dim FrmCatAddTemp As New FrmSrlAddPattern(853, tagName, ind1, ind2, CInt(Tmpid), tmpName, False)

        If FrmCatAddTemp.ShowDialog() = DialogResult.OK Then

            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllPat()

        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number accepts thousands separators, so text in the "#,##0" format this
            ' form writes parses back. Values of 0 or less become 1 and values above pageMax
            ' become pageMax. Text that is not a number restores the current page.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadAllPat()
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbLast.Click, tsbNext.Click, tsbPrev.Click
        ' Select Case True runs the first Case whose test is true, here the one matching the
        ' button that raised the click.
        Select Case True
            Case sender Is tsbFirst : pageNo = 1
            Case sender Is tsbPrev : pageNo -= 1
            Case sender Is tsbNext : pageNo += 1
            Case sender Is tsbLast : pageNo = pageMax
        End Select
        loadAllPat()
    End Sub
End Class
