' Manages two database lists: server entries from lib_zserver (name, IP address, port, database
' name), shown a page at a time, and tag filters from lib_zfilter, shown in full. The constructor
' sets up the check-box headers and fills both grids. Each add, edit or delete handler opens a
' dialog form or calls a delete routine, then reloads the affected grid from its table. Server
' paging runs on the shared pageNo, pageMax and perPage fields, which loadZServer recomputes and
' clamps on each call. Errors are shown with a code built from formID, a routine number and a step
' number.
Imports BelsaVik.Database
Imports System.Windows.Forms

Public Class FrmPOZ39
    Private Const formID As Integer = 22
    ''' <summary>
    ''' Shared by all routines and overwritten on each query, so it holds only the last statement
    ''' built.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Kept as a field so loadZServer can reset the server grid's header check box after reloading;
    ''' the filter grid's header is reached through its column instead.
    ''' </summary>
    Private cbHeader As BelsaVik.DatagridViewCheckBoxHeader
    Private totalRecord As Integer = 0
    ''' <summary>
    ''' Paging state for the server grid: pageNo is 1-based, pageMax is at least 1 after a load, and
    ''' perPage sets 15 rows per page.
    ''' </summary>
    Private pageNo As Integer = 1, pageMax As Integer = 1, perPage As Integer = 15

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ' Replaces the plain headers of both check-box columns with a header cell that carries its
        ' own check box.
        ColZChk.HeaderCell = cbHeader
        ColTChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader

        ' Both grids are filled before the form is shown, with the server grid starting on page 1.
        loadZServer()
        loadZFilter()
    End Sub

    Private Sub loadZServer()
        Dim err_msg As String = "", db As DbExecute = New DbExecute

        ' Delete stays disabled while the grid is rebuilt and is turned back on at the end only if
        ' rows were loaded.
        dgvZ39.Rows.Clear()
        tsbZAdd.Enabled = True : tsbZDel.Enabled = False

        strSQL = "select count(serverid) from lib_zserver"
        Dim strCount As String = db.GetResult(strSQL)
        err_msg = db.GetError
        If err_msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & err_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' The count sets pageMax before the page query runs, so the row range below uses the
        ' clamped pageNo.
        totalRecord = CInt(strCount)

        ' With 31 servers, 31 / 15 is about 2.07, and Ceiling gives 3 pages. Zero servers gives 0,
        ' which is raised to 1 so the indicator reads "1 / 1". If the current page now lies past
        ' the end, for example after deletes, it moves back to the last page.
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        If pageMax < pageNo Then pageNo = pageMax

        ' Oracle assigns rownum before an ORDER BY at the same level, so the rows are ordered in
        ' the innermost query, numbered in the middle one and filtered in the outer one. Page 2
        ' selects rows 16 to 30. Empty names sort as a space, and lower() makes the order
        ' case-insensitive.
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select serverid, servername, ipaddress, port, dbname from lib_zserver order by lower(nvl(servername, ' '))) a)"
        strSQL &= "where myrow between " & (pageNo - 1) * perPage + 1 & " and " & pageNo * perPage

        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            err_msg = db.GetError
            If err_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & err_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' One grid row is added per record, with edit and delete icons in image cells; the server
        ' id goes into ColZID for the edit form and for deletes.
        For Each dr As DataRow In dt.Rows
            dgvZ39.Rows.Add(1)
            With dgvZ39.Rows(dgvZ39.Rows.Count - 1)
                .Cells("ColZName").Value = dr("servername").ToString
                .Cells("ColZIP").Value = dr("ipaddress").ToString
                .Cells("ColZPort").Value = dr("port").ToString
                .Cells("ColZDB").Value = dr("dbname").ToString
                .Cells("ColZEdit").Value = My.Resources.Edit16x16
                .Cells("ColZDel").Value = My.Resources.Delete16x16
                .Cells("ColZID").Value = dr("serverid").ToString
            End With
        Next

        ' Formatted with group separators, which tstPageNo_KeyUp accepts back through
        ' NumberStyles.Number. Navigation buttons are enabled only where a further page exists, so
        ' Navigate_Click can't leave the 1..pageMax range by itself.
        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        tsbFirst.Enabled = (pageNo > 1)
        tsbPrev.Enabled = (pageNo > 1)
        tsbNext.Enabled = (pageNo < pageMax)
        tsbLast.Enabled = (pageNo < pageMax)
        tsbZDel.Enabled = (dgvZ39.Rows.Count > 0)
        cbHeader.CheckState = False
    End Sub

    ''' <summary>
    ''' Deletes each given server id in its own transaction: the attribute rows for that id go
    ''' first, then the server row, and both are committed or rolled back together.
    ''' </summary>
    Private Sub deleteZServer(ByVal serverid() As String)
        Dim err_msg As String = ""
        Dim db As New DbExecute
        Dim Trans As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand

        ' Each id opens and closes its own connection, so ids already committed stay deleted if a
        ' later one fails. A failed open shows an error and skips the remaining ids.
        For Each s In serverid
            If db.OpenConn Then
                cmd = db.Conn.CreateCommand
                Trans = db.Conn.BeginTransaction
                cmd.Transaction = Trans
                ' The single named parameter is bound once and reused by both statements run
                ' through the same command.
                cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("serverid", s))

                Try
                    strSQL = "delete lib_zattribute where serverid=:serverid"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete from lib_zserver where serverid=:serverid"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    Trans.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Trans.Rollback()
                Finally
                    db.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads every tag filter in tag order, without paging, and rebuilds the filter grid from
    ''' scratch.
    ''' </summary>
    Private Sub loadZFilter()
        strSQL = "select tagid, subfield from lib_zfilter order by tagid"

        Dim db As DbExecute = New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim err_msg As String
        If dt Is Nothing Then
            err_msg = db.GetError
            If err_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & err_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        dgvFilter.Rows.Clear()

        For Each dr As DataRow In dt.Rows
            dgvFilter.Rows.Add(1)
            With dgvFilter.Rows(dgvFilter.Rows.Count - 1)
                .Cells("ColTName").Value = dr("tagid").ToString
                .Cells("ColTSubfield").Value = dr("subfield").ToString
                .Cells("ColTEdit").Value = My.Resources.Edit16x16
                .Cells("ColTDel").Value = My.Resources.Delete16x16
            End With
        Next

        ' Resets the filter grid's header check box after the rows are rebuilt, as cbHeader is
        ' reset for the server grid.
        DirectCast(ColTChk.HeaderCell, BelsaVik.DatagridViewCheckBoxHeader).CheckState = False
        tsbTDel.Enabled = (dgvFilter.Rows.Count > 0)
    End Sub

    ''' <summary>
    ''' Deletes tag filters with one statement per tag. The tag id is embedded as a literal with
    ''' each single quote doubled so it stays inside the quotes. A zero result stops the loop only
    ''' when error text is present.
    ''' </summary>
    Private Sub deleteZFilter(ByVal tagid() As String)
        Dim err_msg As String = ""
        Dim db As New DbExecute

        For Each t In tagid
            strSQL = "delete from lib_zfilter where tagid='" & t.Replace("'", "''") & "'"

            If db.Execute(strSQL) = 0 Then
                err_msg = db.GetError
                If err_msg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbNewLine & err_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Header clicks report -1 as the row or column index and are ignored. Only the edit and delete
    ''' image columns react; clicks on other cells fall through the Select Case.
    ''' </summary>
    Private Sub dgvZ39_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvZ39.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Select Case dgvZ39.Columns(e.ColumnIndex).Name
            Case dgvZ39.Columns("ColZEdit").Name
                Dim f As New FrmZ39Server(CStr(dgvZ39.Rows(e.RowIndex).Cells("ColZID").Value))
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadZServer()
                End If
            Case dgvZ39.Columns("ColZDel").Name
                ' The delete branch reads the name and id from CurrentRow, then reloads the
                ' current page after deleting.
                Dim msg As String = getMessage("ท่านต้องการลบ Z39.50 เซิฟเวอร์ ""{0}"" ใช่หรือไม่", dgvZ39.CurrentRow.Cells("ColZName").Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteZServer(New String() {dgvZ39.CurrentRow.Cells("ColZID").Value.ToString})
                    loadZServer()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the server dialog with no id; the grid reloads only if the dialog closes with OK.
    ''' </summary>
    Private Sub tsbZAdd_Click(sender As Object, e As EventArgs) Handles tsbZAdd.Click
        Dim f As New FrmZ39Server
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadZServer()
        End If
    End Sub

    ''' <summary>
    ''' Collects the ids of every checked row. EndEdit first commits a check box still being edited,
    ''' so its Value reflects the click. CBool of an empty cell gives False, so unchecked rows are
    ''' skipped.
    ''' </summary>
    Private Sub tsbZDel_Click(sender As Object, e As EventArgs) Handles tsbZDel.Click
        Dim aserverid As New List(Of String)
        dgvZ39.EndEdit()
        For Each r As DataGridViewRow In dgvZ39.Rows
            If CBool(r.Cells("ColZChk").Value) = True Then
                aserverid.Add(r.Cells("ColZID").Value.ToString)
            End If
        Next

        ' If nothing is checked, warns and stops before the confirmation.
        If aserverid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim msg As String = getMessage("ท่านต้องการลบ Z39.50 เซิฟเวอร์จำนวน {0} รายการ ใช่หรือไม่", aserverid.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            deleteZServer(aserverid.ToArray)
            loadZServer()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the same edit dialog as the edit icon.
    ''' </summary>
    Private Sub dgvZ39_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvZ39.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Dim f As New FrmZ39Server(CStr(dgvZ39.Rows(e.RowIndex).Cells("ColZID").Value))
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadZServer()
        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' Acts on Enter only. Out-of-range numbers are clamped into the text box before pageNo
            ' is read back from it: with pageMax 3, typing 7 shows "3" and loads page 3, and
            ' typing 0 loads page 1. Text that doesn't parse restores the current page number.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)

                loadZServer()
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four navigation buttons and picks the action by which button raised
    ''' the event; loadZServer then re-clamps pageNo against a fresh count.
    ''' </summary>
    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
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
        loadZServer()
    End Sub

    ''' <summary>
    ''' Same pattern as the server grid, keyed by the tag id shown in ColTName.
    ''' </summary>
    Private Sub dgvFilter_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFilter.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Select Case dgvFilter.Columns(e.ColumnIndex).Name
            Case dgvFilter.Columns("ColTEdit").Name
                Dim f As New FrmZ39TagFilter(CStr(dgvFilter.Rows(e.RowIndex).Cells("ColTName").Value))
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadZFilter()
                End If
            Case dgvFilter.Columns("ColTDel").Name
                Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลที่ไม่นำเข้า ""{0}"" ใช่หรือไม่", dgvFilter.CurrentRow.Cells("ColTName").Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteZFilter(New String() {dgvFilter.CurrentRow.Cells("ColTName").Value.ToString})
                    loadZFilter()
                End If
        End Select
    End Sub

    Private Sub tsbTAdd_Click(sender As Object, e As EventArgs) Handles tsbTAdd.Click

        Dim f As New FrmZ39TagFilter
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadZFilter()
        End If
    End Sub

    ''' <summary>
    ''' Same selection and confirmation flow as tsbZDel_Click, collecting tag ids from the checked
    ''' rows.
    ''' </summary>
    Private Sub tsbTDel_Click(sender As Object, e As EventArgs) Handles tsbTDel.Click
        Dim atagid As New List(Of String)
        dgvFilter.EndEdit()
        For Each r As DataGridViewRow In dgvFilter.Rows
            If CBool(r.Cells("ColTChk").Value) = True Then
                atagid.Add(r.Cells("ColTName").Value.ToString)
            End If
        Next

        If atagid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลที่ไม่นำเข้าจำนวน {0} รายการ ใช่หรือไม่", atagid.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            deleteZFilter(atagid.ToArray)
            loadZFilter()
        End If
    End Sub

    ''' <summary>
    ''' Double-click opens the tag filter edit dialog for that row's tag id.
    ''' </summary>
    Private Sub dgvFilter_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFilter.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Dim f As New FrmZ39TagFilter(CStr(dgvFilter.Rows(e.RowIndex).Cells("ColTName").Value))
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadZFilter()
        End If
    End Sub

End Class
