Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmCirSearchRequest
    Const Formid As Integer = 22

    ''' <summary>
    ''' Holds the query text, rebuilt from scratch on each search.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Resolves only the inputs that are filled in: the barcode to an item id and the patron code
    ''' to a patron id. If either value is not found, it shows a warning, clears both search boxes
    ''' and stops before any query runs. The two ids then filter lib_ciritemrequest, and each
    ''' matching request becomes one grid row.
    ''' </summary>
    Private Sub SearchRequest(ByVal barcode As String, ByVal patronCode As String)
        Dim itemid As String = ""
        Dim patronid As String = ""
        Dim pParam() As SQLParam
        Dim requestflag As String = ""
        Dim requestflagString As String = ""

        ' The grid is cleared first, so any early exit below leaves it empty rather than showing
        ' the previous results.
        dgvSearchResult.Rows.Clear()

        If barcode <> "" Then
            itemid = CirItem.GetItemID(barcode)
            If itemid = "" Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtsearchBarcode.Text = ""
                txtSearchPatronCode.Text = ""
                Exit Sub
            End If
        End If
        If patronCode <> "" Then
            patronid = CirPatron.GetpatronID(patronCode)
            If patronid = "" Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtsearchBarcode.Text = ""
                txtSearchPatronCode.Text = ""
                Exit Sub
            End If
        End If

        ' When both inputs are empty, neither lookup above ran. Stopping here also ensures that
        ' one of the three branches below assigns pParam.
        If patronCode = "" And barcode = "" Then
            MessageBox.Show(getMessage("โปรดระบุบาร์โค้ดทรัพยากร หรือรหัสสมาชิก"))
            txtsearchBarcode.Select()

            Exit Sub
        End If

        Dim dt As DataTable
        Dim db As DbExecute
        strSQL = " select * "
        strSQL &= " from lib_ciritemrequest "
        strSQL &= " where "
        ' Both inputs combine with AND. For example, barcode "B1" with an empty patron code
        ' filters on itemid only.
        If patronCode <> "" And barcode <> "" Then
            strSQL &= " (userid = :patronid ) and  (itemid = :itemid) "

            pParam = {New SQLParam(":patronid", patronid, OracleDbType.Varchar2, 100),
                      New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        ElseIf patronCode <> "" Then
            strSQL &= " (userid = :patronid) "

            pParam = {New SQLParam(":patronid", patronid, OracleDbType.Varchar2, 100)}
        ElseIf barcode <> "" Then

            strSQL &= " (itemid = :itemid) "
            pParam = {New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        End If
        ' Newest requests come first: they are sorted by date, and requests on the same date are
        ' sorted by time.
        strSQL &= " Order by requestdate desc,requesttime desc  "
        db = New DbExecute()
        dt = db.GetRows(strSQL, pParam)
        ' A non-empty GetError means the query failed, so dt is not read.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
            Exit Sub
        End If
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Flag codes 0, 1, 2, 4 and 5 map to status messages. Any other value, such as
                ' "3", leaves the status column blank.
                requestflag = dr.Item("requestflag").ToString

                Select Case requestflag
                    Case "0"
                        requestflagString = getMessage("รอการจัดส่งจากสถานที่จัดเก็บ")
                    Case "1"
                        requestflagString = getMessage("รอผู้ขอยืมมารับ")
                    Case "2"
                        requestflagString = getMessage("ผู้ใช้มารับแล้ว")
                    Case "4"
                        requestflagString = getMessage("ยกเลิกการขอยืม")
                    Case "5"
                        requestflagString = getMessage("ยกเลิกการขอยืมโดยเจ้าหน้าที่")
                    Case Else
                        requestflagString = ""
                End Select

                ' The columns are an unchecked box, a blank row number filled in by RowPrePaint,
                ' the item id, barcode, patron code, name, request date, time, status and note.
                ' The date is shown as "dd MMM yyyy" in the current UI culture. Each row runs
                ' separate lookups for the barcode, code and name.
                dgvSearchResult.Rows.Add(False, "", dr.Item("itemid").ToString, CirItem.GetItemBarcode(dr.Item("itemid").ToString),
                                         CirPatron.GetpatronCode(dr.Item("userid").ToString),
                                         CirPatron.getName(dr.Item("userid").ToString),
                                         CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr.Item("RequestDate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture()), BelsaVik.Dates.DateTime.to_LongTime(dr.Item("RequestTime").ToString), requestflagString, dr.Item("note").ToString)
            Next
        Else
            MessageBox.Show(getMessage("ไม่พบข้อมูลการขอยืมข้ามสาขา"))
        End If
    End Sub

    ''' <summary>
    ''' Both search boxes share this handler. Enter starts a search only if the box being typed in
    ''' has text, but the search always reads both boxes.
    ''' </summary>
    Private Sub txtsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchPatronCode.KeyDown, txtsearchBarcode.KeyDown
        Dim txt As TextBox
        txt = sender
        If txt.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                SearchRequest(txtsearchBarcode.Text.Trim, txtSearchPatronCode.Text.Trim)
            End If
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        SearchRequest(txtsearchBarcode.Text.Trim, txtSearchPatronCode.Text.Trim)
    End Sub

    ''' <summary>
    ''' An empty return means no patron was picked. Otherwise the returned id is turned into a
    ''' patron code, and the search runs through the button's click.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim val As String
        val = CirItfPatron.LoadSearchUser()
        If val <> "" Then
            txtSearchPatronCode.Text = CirPatron.GetpatronCode(val)
            btnSearch.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Cell 1 shows the row index plus one, so row index 0 shows 1. The value is written only when
    ''' it differs, which avoids resetting it on every repaint.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvSearchResult.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, (e.RowIndex + 1)) Then dgv.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
    End Sub
End Class
