' Runs the grid side of a user control that lists acquisition items. It covers search
' highlighting, paging, check-box selection, and two database actions that cancel or recover the
' checked items. Both action buttons follow the same path: Select_ACQITEMIDList fills the shared
' List from the checked rows, the handler joins List into SGIDList and asks for confirmation, then
' Cancel_ACQ or Recover_ResourceItem writes every id in one Oracle transaction. After a successful
' write the handler sends mail and reloads the grid through Query_SearchACQITEM and Load_ACQITEM.
' The handlers share state kept on the class: ModeSearch, currentKey, pageNo, List, SGIDList and
' the ACQITEMID/ACQBIBID/ITEMUPID/PROCESSID fields.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcResourceNoComplete
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Custom-paints only column 9, and only while ModeSearch is on. It draws the normal
    ''' background, fills a gold box behind the first case-insensitive match of currentKey, and then
    ''' draws the text on top. With cell "Data Base" and key "base", idx is 5, s1 is "Data " and s2
    ''' is "Base", so the box starts at the cell's X plus the width of "Data " minus 5.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If ModeSearch Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex = 9 Then
                'to draw rectangle background of searching keys
                e.Handled = True
                ' Setting Handled stops the grid's default paint, which would cover the highlight.
                ' Background, then highlight, then PaintContent must stay in this order so the
                ' text stays readable over the gold box.
                e.PaintBackground(e.CellBounds, True)

                Dim searchKey As String = currentKey
                If Not String.IsNullOrEmpty(searchKey) Then

                    Dim cellStr As String = e.FormattedValue.ToString()
                    ' Both sides are lowered only for the search. s2 is cut from the original
                    ' cellStr, so the measured width uses the cell's own casing.
                    Dim idx As Integer = cellStr.ToLower.IndexOf(searchKey.ToLower)
                    If idx >= 0 Then
                        Dim rect As Rectangle
                        rect = New Rectangle()
                        rect.Y = e.CellBounds.Y + 2
                        rect.Height = e.CellBounds.Height - 5
                        Dim s1 As String = cellStr.Substring(0, idx)
                        Dim s2 As String = cellStr.Substring(idx, searchKey.Length)

                        Dim ss As Size = TextRenderer.MeasureText(e.Graphics, s1, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                        Dim se As Size = TextRenderer.MeasureText(e.Graphics, s2, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                        'bug with MeasureText when string blank
                        If ss.Width > 5 Then
                            ' The offsets trim the padding that MeasureText adds around each piece
                            ' of text. When the match starts at index 0, s1 is empty and the Else
                            ' branch places the box 2 pixels into the cell instead.
                            rect.X = e.CellBounds.X + ss.Width - 5
                            rect.Width = se.Width - 6
                            rect.Height = se.Height - 2
                        Else
                            rect.X = e.CellBounds.X + 2
                            rect.Width = se.Width - 6
                            rect.Height = se.Height - 2
                        End If

                        Dim highlightBrush As SolidBrush
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            highlightBrush = New SolidBrush(Color.Gold)
                        Else
                            highlightBrush = New SolidBrush(Color.Gold)
                        End If
                        e.Graphics.FillRectangle(highlightBrush, rect)
                        highlightBrush.Dispose()
                    End If

                End If
                e.PaintContent(e.CellBounds)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter switches the grid into search mode. The cleaned search text is stored in currentKey,
    ''' which CellPainting also reads for the highlight, and then the query reruns and the first
    ''' page loads.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ModeSearch = True
                currentKey = objClass.ReTextToInsert(txtSearch.Text)
                Call Query_SearchACQITEM()
                Call Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Wired to SelectedIndexChanged despite its name. A change in this combo reloads from page 0,
    ''' but only when the grid already has rows.
    ''' </summary>
    Private Sub cmbListNum_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            Call Load_ACQITEM(pageNo)
        End If
    End Sub

    ''' <summary>
    ''' Copies the ids of the current row into the shared fields that Load_Detail and the other
    ''' handlers read. The empty Catch swallows the errors raised while the grid is being refilled,
    ''' for example when CurrentRow is Nothing or a cell value is Nothing.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvSuggestion.SelectionChanged
        Try

            ACQITEMID = dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString
            ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
            ITEMUPID = dgvSuggestion.CurrentRow.Cells("Colupid").Value.ToString
            PROCESSID = dgvSuggestion.CurrentRow.Cells("Colprocessid").Value.ToString

            Call Load_Detail()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the search text, sets each filter combo back to the "9999" entry and leaves search
    ''' mode. It does not reload the grid on its own.
    ''' </summary>
    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchBudget, "9999")
        SelectValue(cmbStatus, "9999")
        SelectValue(cmbPatron, "9999")
        SelectValue(cmbCycle, "9999")
        SelectValue(cmbStatus, "9999")
        SelectValue(cmbSearchPriority, "9999")
        ModeSearch = False
    End Sub

    ''' <summary>
    ''' Reruns the search with the current text box contents and shows page 0, but only when the
    ''' grid has rows.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            ModeSearch = True
            currentKey = objClass.ReTextToInsert(txtSearch.Text)
            Call Query_SearchACQITEM()
            Call Load_ACQITEM(pageNo)
        End If
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' pageNo is zero-based, so with pageCount 5 the last page is pageNo 4.
        pageNo = pageCount - 1
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click


        If dgvSuggestion.RowCount = 0 Then Exit Sub

    End Sub

    Private Sub btnMail_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the shared List each time it is called. A checked row with an ACQITEMID adds that
    ''' id directly. A checked row with an empty ACQITEMID is a group row whose Colexpand is "1" or
    ''' "0"; it is expanded by querying every acqitem id under its ACQBIBID. A checked row with an
    ''' empty id and any other Colexpand value adds nothing. List is not de-duplicated, so checking
    ''' a group row and one of its children can add the same id twice.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        List = New ArrayList
        Dim NewActID As String
        NewActID = ""
        Dim dtt As DataTable = New DataTable
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' This line uses And rather than AndAlso, so the ACQITEMID cell is read even on
            ' unchecked rows.
            If CBool(row.Cells(0).Value) And row.Cells("ColACQITEMID").Value.ToString <> "" Then
                List.Add(row.Cells("ColACQITEMID").Value.ToString)
            End If

            'cal all record of this bibrecord and add itemid to list
            If CBool(row.Cells(0).Value) AndAlso row.Cells("ColACQITEMID").Value.ToString = "" AndAlso row.Cells("Colexpand").Value.ToString = "1" Then
                NewActID = row.Cells("ColACQBIBID").Value.ToString
                ITEMUPID = row.Cells("Colupid").Value.ToString
                PROCESSID = row.Cells("Colprocessid").Value.ToString
                ' ITEMUPID becomes an SQL condition fragment, not a plain value. An empty upid
                ' gives " is null", and an upid of 12 gives "=12". The shared ITEMUPID and
                ' PROCESSID fields are overwritten as a side effect.
                If ITEMUPID = "" Then
                    ITEMUPID = " is null"
                Else
                    ITEMUPID = "=" & ITEMUPID
                End If
                dtt = objResource.QueryAcqItemIDFromAcqBibID(PROCESSID, NewActID, "", ITEMUPID, "")

                For i As Integer = 0 To dtt.Rows.Count - 1
                    List.Add(dtt.Rows(i)("acqitemid").ToString)
                Next
            End If

            'cal all record of this bibrecord and add itemid to list
            If CBool(row.Cells(0).Value) AndAlso row.Cells("ColACQITEMID").Value.ToString = "" AndAlso row.Cells("Colexpand").Value.ToString = "0" Then
                NewActID = row.Cells("ColACQBIBID").Value.ToString
                ITEMUPID = row.Cells("Colupid").Value.ToString
                PROCESSID = row.Cells("Colprocessid").Value.ToString
                If ITEMUPID = "" Then
                    ITEMUPID = " is null"
                Else
                    ITEMUPID = "=" & ITEMUPID
                End If
                dtt = objResource.QueryAcqItemIDFromAcqBibID(PROCESSID, NewActID, "", ITEMUPID, "")

                For i As Integer = 0 To dtt.Rows.Count - 1
                    List.Add(dtt.Rows(i)("acqitemid").ToString)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Nothing is written unless at least one id is selected and the user answers Yes. Mail goes
    ''' out with code 9 after a successful recover, its result is ignored, and the grid is then
    ''' requeried on the current page.
    ''' </summary>
    Private Sub btnRecover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecover.Click

        Call Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการเริ่มการจัดซื้อจัดหาใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        SGIDList = ""
        For Each item As String In List
            SGIDList &= item.ToString & ","
        Next
        ' Drops the trailing comma. List {"101","102"} builds "101,102," and ends as "101,102".
        ' The empty-list exit above guarantees at least one comma, so Len - 1 never goes below
        ' zero.
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการเริ่มการจัดซื้อจัดหาใหม่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If Recover_ResourceItem() Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If objPolicy.SendMailProcess(9, SGIDList, Policy.mailType.user, 1) Then

                End If
                Call Query_SearchACQITEM()
                Call Load_ACQITEM(pageNo)
                'สำหรับส่ง mail แจ้งเตือนบรรณารักษ์ และผู้ใช้

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnRecover_Click, but it runs Cancel_ACQ and sends mail with code 0.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Call Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการยกเลิกการจัดซื้อจัดหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        SGIDList = ""
        For Each item As String In List
            SGIDList &= item.ToString & ","
        Next
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการยกเลิกการจัดซื้อจัดหาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If Cancel_ACQ() Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 1) Then

                End If
                Call Query_SearchACQITEM()
                Call Load_ACQITEM(pageNo)
                'สำหรับส่ง mail แจ้งเตือนบรรณารักษ์ และผู้ใช้

            End If

        End If
    End Sub

    ''' <summary>
    ''' Cancels every id in List inside one transaction. For each id, objItem.delItem runs on the
    ''' shared command, and only when it returns True is that acqitem's PROCESSID set to 99. Any
    ''' exception rolls back the whole batch and shows an error code of the form
    ''' "06.&lt;formID&gt;.11.1". Remove_Index runs after the commit, so it only acts on data that
    ''' was saved.
    ''' </summary>
    Private Function Cancel_ACQ() As Boolean
        Dim ServerDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ServerTime As String = objClass.GetServerTime()
        Dim ShowLogIndex As Integer = -1

        Dim Trans As OracleTransaction
        Dim DbExecute As New BelsaVik.Database.DbExecute

        Dim Conn As OracleConnection = Nothing
        If DbExecute.OpenConn(Conn) Then
            ' The command and the transaction come from DbExecute.Conn, so delItem and the update
            ' share one connection and one transaction.
            Dim Comm As OracleCommand = DbExecute.Conn.CreateCommand
            Trans = DbExecute.Conn.BeginTransaction()
            Comm.Transaction = Trans
            Dim AddLogIndex As String = ""

            Try
                For Each item As String In List
                    Dim IndexName As String = ""
                    '0)     กรณีมีใบเสนอซื้อเกิดขึ้นเพราะ ผู้ใช้เสนอซื้อ 

                    If objItem.delItem(item.ToString, IndexName, Comm, ServerDate, ServerTime, ShowLogIndex, AddLogIndex) = True Then

                        '1)     ให้สถานะของ acq table
                        strSQL = "update lib_acqitem set PROCESSID=99"
                        strSQL &= " where acqitemid = :p_acqitemid"
                        Comm.CommandText = strSQL
                        ' Parameters are cleared both before and after the update because the same
                        ' Comm is reused by delItem on the next pass. Leftover parameters would
                        ' not match its SQL.
                        Comm.Parameters.Clear()
                        Comm.Parameters.Add(New OracleParameter("p_acqitemid", item.ToString))
                        Comm.ExecuteNonQuery()
                        Comm.Parameters.Clear()
                    End If
                Next
                Trans.Commit()
                DbExecute.CloseConn(Nothing)
                ' ShowLogIndex starts at -1. Remove_Index is called with AddLogIndex only when
                ' ShowLogIndex is 0 at this point.
                If ShowLogIndex = 0 Then
                    objItem.Remove_Index(AddLogIndex)
                End If

                Return True
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                DbExecute.CloseConn(Nothing)
            End Try

        End If


    End Function

    ''' <summary>
    ''' Recovers each id in List by copying its acqitem row into a new row with ORIGIN 'REC' and
    ''' ORIGINID set to the old id. The old row gets PROCESSID 9 with its flags reset. A history row
    ''' is written for both ids, and objItem.addItem creates an item for the new row. Everything
    ''' runs in one transaction; a failure rolls back the whole batch and shows an error code of the
    ''' form "06.&lt;formID&gt;.12.1".
    ''' </summary>
    Private Function Recover_ResourceItem() As Boolean
        Dim ServerDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ServerTime As String = objClass.GetServerTime()
        Dim AcqItemIDNew As String = ""
        Dim IndexNameRE As Boolean = False
        Dim ServerLongDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim ServerDate2 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim ServerTimeArr() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim bibid As String = ""
        Dim bibidList As New ArrayList
        Dim acqbibid As String = ""
        Dim LANGCODE As String = "tha"

        Dim Conn As New OracleConnection
        Dim DbExecute As New BelsaVik.Database.DbExecute
        If DbExecute.OpenConn(Conn) Then
            Dim Comm As OracleCommand = Conn.CreateCommand
            Dim Trans As OracleTransaction = Conn.BeginTransaction()
            Comm.Transaction = Trans

            Dim dr As OracleDataReader
            Dim dt0 As DataTable

            Try
                For Each item As String In List
                    dt0 = New DataTable
                    ' Reads the source row through Comm, so the read runs inside the open
                    ' transaction. An id that returns no rows is skipped without an error.
                    dt0 = objResource.QueryAcqItemByACQITEMIDwithComm(9999, item, Comm)

                    If dt0.Rows.Count > 0 Then
                        '        '2)   insert record tablt item
                        strSQL = "INSERT INTO LIB_ACQITEM(acqitemid,ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID,PATRONID"
                        ' The column list and the VALUES list must keep the same count and order.
                        ' UNIT and UPID are added to both lists under the same tests. DataTable
                        ' column lookup ignores case, so "unit" and "UNIT" name the same column.
                        ' With a blank unit and an upid of 7, the tail of the statement is
                        ' ORIGINID,ORIGIN,UPID paired with :p_originid,'REC',:p_upid.
                        If dt0.Rows(0).Item("unit").ToString <> "" Then
                            strSQL &= ",UNIT"
                        End If
                        strSQL &= ",ORIGINID"
                        strSQL &= ",ORIGIN"
                        If dt0.Rows(0).Item("upid").ToString <> "" Then
                            strSQL &= ",UPID"
                        End If
                        strSQL &= ")"
                        strSQL &= " VALUES("
                        strSQL &= "lib_acqitem_seq.nextval"
                        Comm.Parameters.Clear()
                        strSQL &= ",:p_acqbibid"
                        Comm.Parameters.Add(New OracleParameter("p_acqbibid", dt0.Rows(0).Item("ACQBIBID")))

                        ' A blank PRICE, NETPRICE or DISCOUNT is written as a literal 0 instead of
                        ' a parameter, so no parameter is added for it.
                        If dt0.Rows(0).Item("PRICE").ToString <> "" Then
                            strSQL &= ",:p_price"
                            Comm.Parameters.Add(New OracleParameter("p_price", dt0.Rows(0).Item("PRICE")))
                        Else
                            strSQL &= ",0"
                        End If

                        If dt0.Rows(0).Item("NETPRICE").ToString <> "" Then
                            strSQL &= ",:p_netprice"
                            Comm.Parameters.Add(New OracleParameter("p_netprice", dt0.Rows(0).Item("NETPRICE")))
                        Else
                            strSQL &= ",0"
                        End If

                        If dt0.Rows(0).Item("DISCOUNT").ToString <> "" Then
                            strSQL &= ",:p_discount"
                            Comm.Parameters.Add(New OracleParameter("p_discount", dt0.Rows(0).Item("DISCOUNT")))
                        Else
                            strSQL &= ",0"
                        End If
                        strSQL &= ",:p_locationid"
                        Comm.Parameters.Add(New OracleParameter("p_locationid", BelsaVik.Library.LibConfig.LocationID))
                        ' These literals fill PROCESSID and ACQTYPEID in column order.
                        strSQL &= ",2,0"
                        strSQL &= ",:p_patronid"
                        Comm.Parameters.Add(New OracleParameter("p_patronid", dt0.Rows(0).Item("patronid")))
                        If dt0.Rows(0).Item("UNIT").ToString <> "" Then
                            strSQL &= ",:p_unit"
                            Comm.Parameters.Add(New OracleParameter("p_unit", dt0.Rows(0).Item("UNIT").ToString))
                        End If
                        strSQL &= ",:p_originid"
                        Comm.Parameters.Add(New OracleParameter("p_originid", item.ToString))
                        strSQL &= ",'REC'"
                        If dt0.Rows(0).Item("upid").ToString <> "" Then
                            strSQL &= ",:p_upid"
                            Comm.Parameters.Add(New OracleParameter("p_upid", dt0.Rows(0).Item("upid")))
                        End If
                        strSQL &= ")"


                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                        Comm.Parameters.Clear()
                        ' Insert_ResourceHistory returns finished SQL text, which is executed with
                        ' the parameters already cleared.
                        strSQL = objResource.Insert_ResourceHistory(item.ToString, 4, "")
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()

                        strSQL = "UPDATE LIB_ACQITEM SET"
                        strSQL &= " PROCESSID=9"
                        strSQL &= " ,examineflag=null"
                        strSQL &= " ,approveflag=null"
                        strSQL &= " ,recoverflag=0"
                        strSQL &= " ,transferflag=0"
                        strSQL &= " WHERE ACQITEMID = :p_acqitemid"
                        Comm.CommandText = strSQL
                        Comm.Parameters.Add(New OracleParameter("p_acqitemid", item.ToString))
                        Comm.ExecuteNonQuery()
                        Comm.Parameters.Clear()

                        '3)   add new record to histtable(4,newacqitem,date,time,user,'')
                        strSQL = "SELECT lib_acqitem_seq.currval as ACQITEMID FROM dual"
                        Comm.CommandText = strSQL
                        dr = Comm.ExecuteReader()
                        If dr.HasRows Then
                            dr.Read()
                            AcqItemIDNew = dr("ACQITEMID").ToString
                        End If
                        dr.Close()

                        strSQL = objResource.Insert_ResourceHistory(AcqItemIDNew, 3, "")
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()

                        bibid = dt0.Rows(0).Item("bibid").ToString
                        acqbibid = dt0.Rows(0).Item("acqbibid").ToString
                        LANGCODE = dt0.Rows(0).Item("LANGCODE").ToString
                        Dim itembarcode As String = ""
                        Dim itemid As String = ""
                        ' ServerTimeArr comes from the "yyyyMMdd hh24miss" split on the space, so
                        ' element 0 is the date part and element 1 the time part.
                        If objItem.addItem(AcqItemIDNew, bibid, itembarcode, itemid, Comm, IndexNameRE, ServerLongDate, ServerDate2, ServerTimeArr(0), ServerTimeArr(1), LANGCODE, "") Then

                            strSQL = "update lib_acqitem set itemid=:p_itemid"
                            strSQL &= " ,ITEMSTATUS=200"
                            strSQL &= " where acqitemid=:p_acqitemid"
                            Comm.CommandText = strSQL
                            Comm.Parameters.Clear()
                            Comm.Parameters.Add(New OracleParameter("p_itemid", itembarcode))
                            Comm.Parameters.Add(New OracleParameter("p_acqitemid", AcqItemIDNew))
                            Comm.ExecuteNonQuery()
                            Comm.Parameters.Clear()

                            strSQL = "update lib_acqbib set bibid=:p_bibid"
                            strSQL &= " where acqbibid=:p_acqbibid"
                            Comm.CommandText = strSQL
                            Comm.Parameters.Add(New OracleParameter("p_bibid", bibid))
                            Comm.Parameters.Add(New OracleParameter("p_acqbibid", acqbibid))

                            Comm.ExecuteNonQuery()
                            Comm.Parameters.Clear()

                        End If
                        ' addItem may fill an empty bibid, so the id is kept after it.
                        If Not bibidList.Contains(bibid) Then bibidList.Add(bibid)
                    End If
                Next
                ' The commit comes before the indexing loop. The Finally block closes the
                ' connection again on every exit path.
                Trans.Commit()
                DbExecute.CloseConn(Conn)
                ' Runs after Commit, so the index is only touched for data that was saved. Each
                ' bibid met in the loop is indexed once.
                For Each b As String In bibidList
                    objItem.Add_Index(b)
                Next
                Return True
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 12, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                DbExecute.CloseConn(Conn)
            End Try
        End If
    End Function

    ''' <summary>
    ''' EndEdit commits the pending check-box edit so that Cells(0).Value reflects the click. If
    ''' ckbAll is checked and any row is unchecked or Nothing, ckbAll is cleared. If ckbAll is
    ''' unchecked, checked rows are counted, an explicit False leaves at once, and ckbAll is set
    ''' only when the count equals the row count. With 3 rows all True, n is 3 and ckbAll becomes
    ''' checked. With one row Nothing, n is 2 and ckbAll stays unchecked.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim n As Integer = 0
                Dim actid As String = ""
                actid = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString

                If ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAll.Checked = False Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing = True Then
                            Continue For
                        End If
                        If Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                                n += 1
                            End If
                        End If
                    Next
                    If n = dgvSuggestion.Rows.Count Then
                        ckbAll.Checked = True
                    End If

                End If

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the current row's check box on a click in a cell; a click on a header or an empty
    ''' part of the grid leaves it.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        ' Click gives no coordinates, so the screen position of the mouse is converted to grid
        ' coordinates before the hit test.
        Dim pt As Point = dgvSuggestion.PointToClient(Control.MousePosition)
        If dgvSuggestion.RowCount > 0 AndAlso dgvSuggestion.HitTest(pt.X, pt.Y).Type = DataGridViewHitTestType.Cell Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets Cells(0) on every row to the new state of ckbAll. DoEvents runs after each row, which
    ''' lets the grid repaint and other queued events run in the middle of the loop. An empty grid
    ''' is left untouched.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor

                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If

                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
            Exit Sub
        End If
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                ' Text that is not a number is ignored. Math.Max keeps the page at least 0: "3"
                ' loads page 2, while "0" and negative numbers load page 0.
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' The page box is one-based for the user, and Load_ACQITEM takes a zero-based
                ' page.
                Load_ACQITEM(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Lets through control characters (0–31, such as Backspace and Enter), the digits 0–9 and
        ' Delete (127), and drops every other key. Pasted text can still contain other characters,
        ' which the TryParse in txtPage_KeyDown rejects.
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
    End Sub


End Class
