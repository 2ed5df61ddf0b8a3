''' <summary>
''' Shows binding vendors one page at a time in a grid, and lets the user add, edit or delete them.
''' loadBvd rebuilds everything: it counts all vendors, clamps pageNo, fetches a single page through
''' Oracle rownum, and then sets the pager controls. The add, edit, delete and navigation handlers
''' first change the data or pageNo, then call loadBvd again. bvid holds the id of the selected
''' vendor; it is reset to the first row on each load and replaced on a cell click.
''' </summary>
Public Class FrmBindVenderlist
    Private Const formID As Integer = 51
    Dim strSQL As String = ""
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim bvid As String = ""

    Private cbTHeader As BelsaVik.DatagridViewCheckBoxHeader

    Private totalRecord As Integer = 0
    ''' <summary>
    ''' pageNo is 1-based and pageMax is kept at least 1; perPage is read again from tscPage1 on
    ''' every load.
    ''' </summary>
    Private pageNo As Integer = 1, pageMax As Integer = 1, perPage As Integer = 15

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadBvd()
        tscPage1.SelectedIndex = 1
    End Sub

    Public Sub loadBvd()
        Dim errTxt As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        bvid = ""
        If tscPage1.Text = "" Then
            perPage = 15
        Else
            ' The toolbar text is converted implicitly to Integer.
            perPage = tscPage1.Text
        End If
        dgvBvdList.Rows.Clear()
        tsbBvdAdd.Enabled = True

        strSQL = "select count(bvdid) from lib_srlbindingvendor"
        ' Val turns an empty result into 0, so a failed count gives zero before the error check
        ' below.
        totalRecord = CInt(Val(db.GetResult(strSQL)))

        errTxt = db.GetError
        If errTxt <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & errTxt, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo lnExit

        End If

        ' Example: 31 vendors at 15 per page gives 31/15 = 2.07, rounded up to 3 pages. Zero
        ' vendors gives 0, which is raised to 1 so pageNo never falls below 1.
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        ' Pulls pageNo back after deletions or a larger page size leave fewer pages.
        If pageMax < pageNo Then pageNo = pageMax

        strSQL = "select * from ("
        strSQL += "select rownum as myrow, a.* from ("
        strSQL += "select bvdname, bvdid from lib_srlbindingvendor order by bvdname) a)"

        ' rownum is numbered in the inner query after the ordering and filtered in the outer one.
        ' Example: page 2 at 15 per page selects rows 16 to 30.
        strSQL += "where myrow between " & ((pageNo - 1) * perPage) + 1 & " and " & pageNo * perPage

        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            errTxt = db.GetError
            If errTxt <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "2") & vbCrLf & errTxt, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo lnExit
            End If
        End If


        For i As Integer = 0 To dt.Rows.Count - 1
            ' The first column numbers rows within the page only, from 1 up to perPage.
            dgvBvdList.Rows.Add( _
                                i + 1, _
                                dt.Rows(i)("bvdid").ToString, _
                                dt.Rows(i)("bvdname").ToString, _
                                My.Resources.GridEdit16, _
                                My.Resources.GridDelete16 _
                                )
        Next


        'สำหรับแสดงจำนวนหน้าทั้งหมดค่ะ
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        tslTotalPage1.Text = "/ " & pageMax.ToString("#,##0")

        'set current page of textbox
        tstCurrentPage1.Text = pageNo.ToString("#,##0")
        tstCurrentPage1.Width = tslTotalPage1.Width

        ' Disabling the edge buttons keeps Navigate_Click from moving pageNo outside 1..pageMax.
        tsbFirst1.Enabled = pageNo > 1
        tsbPrev1.Enabled = pageNo > 1
        tsbNext1.Enabled = pageNo < pageMax
        tsbLast1.Enabled = pageNo < pageMax
        If dgvBvdList.Rows.Count > 0 Then
            bvid = dgvBvdList.Rows(0).Cells("ColBvdID").Value.ToString
            tsbBvdDel.Enabled = True
        End If

' Both error paths jump here, leaving the grid empty and the pager labels as they were.
lnExit:
    End Sub

    Private Sub deleteBvID(ByVal bvid As String)

        Dim errTxt As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        ' Counts the bindings that still reference this vendor, with single quotes doubled inside
        ' the literal.
        strSQL = "select count(bvdid) as cnt from lib_srlbinding where bvdid = '" & Replace(bvid, "'", "''") & "'"
        Dim cnt As String = db.GetResult(strSQL)
        If cnt = "" Then
            errTxt = db.GetError
            If errTxt <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "2") & vbCrLf & errTxt, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        ElseIf cnt > "0" Then
            MessageBox.Show(vbCrLf & getMessage("ตัวแทนเย็บเล่มชื่อนี้มีการใช้งานอยู่ ไม่สามารถลบได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            ' If the connection does not open, nothing is deleted and no message is shown.
            If db.OpenConn Then
                strSQL = "delete from lib_srlbindingvendor where bvdid=:bvdid"
                Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bvdid", bvid))
                Comm.ExecuteNonQuery()
                db.CloseConn()
            End If
        End If
    End Sub

    Private Sub tsbBvdAdd_Click(sender As Object, e As EventArgs) Handles tsbBvdAdd.Click
        ' Passes an empty id, whereas editing passes the selected vendor's id; the list reloads
        ' only on OK.
        Dim frm As New FrmAddbindVendor("")
        Dim result As DialogResult = frm.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadBvd()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four pager buttons; Select Case True runs the first case whose sender
    ''' matches.
    ''' </summary>
    Private Sub Navigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst1.Click, tsbPrev1.Click, tsbNext1.Click, tsbLast1.Click
        Select Case True
            Case sender Is tsbFirst1 : pageNo = 1
            Case sender Is tsbPrev1 : pageNo -= 1
            Case sender Is tsbNext1 : pageNo += 1
            Case sender Is tsbLast1 : pageNo = pageMax
        End Select
        loadBvd()
    End Sub

    Private Sub dgvBvdList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBvdList.CellClick
        ' Header clicks report -1 for the row or the column.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        bvid = dgvBvdList.CurrentRow.Cells("ColBvdID").Value.ToString

        Select Case dgvBvdList.Columns(e.ColumnIndex).Name
            Case dgvBvdList.Columns("ColBvdEdit").Name
                Dim fEditbvd As New FrmAddbindVendor(bvid)
                Dim result As DialogResult = fEditbvd.ShowDialog
                If result = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadBvd()
                End If
            Case dgvBvdList.Columns("ColBvdDel").Name
                Dim msgTxt As String = getMessage("ท่านต้องการลบตัวแทนเย็บเล่มชื่อนี้""{0}"" ใช่หรือไม่", dgvBvdList.CurrentRow.Cells("ColBvdName").Value.ToString)
                If MessageBox.Show(msgTxt, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The reload that follows also clamps pageNo if the last row of the last page
                    ' was removed.
                    deleteBvID(bvid)
                    loadBvd()
                End If
        End Select

    End Sub

End Class
