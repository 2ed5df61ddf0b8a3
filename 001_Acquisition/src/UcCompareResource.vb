''' <summary>
''' Shows acquisition resources with open quotations in a master grid, shows each vendor's response
''' for the selected resource in a detail grid, and lets a user with the ACQQUOTATIONFLAG permission
''' end quotation for the checked resource. Load_CompareResource fills ResourceDT from
''' QueryCompareResourceCount using the codes 401,402 and an end-date condition of on or after the
''' server's current date. Selecting a master row stores its acqbibid in _ACQBIBID and then calls
''' Load_QuotationDetail. btnEnd_Click looks up the checked rows in ResourceDT, asks for
''' confirmation and a reason, sets each item's PROCESSID to 404, stamps the responses with the
''' reason and date, and reloads the grid.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class UcCompareResource
    ''' <summary>
    ''' Used as the second part of the four-part error codes shown in the Catch blocks of this
    ''' class.
    ''' </summary>
    Dim formID As Integer = GlobalVar._UcCompareResource
    Dim objQuotation As New Quotation
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim strSQL As String = ""
    ''' <summary>
    ''' Set by the master grid's SelectionChanged handler and read by Load_QuotationDetail, so the
    ''' handler must set it before calling that method.
    ''' </summary>
    Private _ACQITEMID As String = ""
    Private _ACQBIBID As String = ""

    ''' <summary>
    ''' Rebuilt by Select_ACQBIBIDList from the rows whose check cell is true; btnEnd_Click uses its
    ''' count to decide whether anything is selected.
    ''' </summary>
    Dim BIBIDList As New ArrayList
    Dim ItemIDList As String = ""
    ''' <summary>
    ''' Shared between methods: Load_CompareResource refills it, and btnEnd_Click filters it by
    ''' acqbibid to find the data row behind each checked grid row.
    ''' </summary>
    Dim ResourceDT As New DataTable

    ''' <summary>
    ''' Refresh is called after InitializeComponent because loading writes into the grids, which
    ''' must already exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Refresh()
    End Sub

    ''' <summary>
    ''' Overridden so that any caller's Refresh reloads the master list from the database instead of
    ''' only repainting the control.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_CompareResource()
    End Sub

    Private Sub Load_CompareResource()
        Try
            ' The date argument becomes a condition like " >= 'yyyyMMdd'" built from the server
            ' clock, so only quotations whose end date is today or later are returned.
            ResourceDT = objQuotation.QueryCompareResourceCount("", "401,402", " >= '" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'")
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvCompareResource.Rows.Clear()
            Else
                dgvCompareResource.Rows.Clear()

                With ResourceDT
                    Dim listAcqbibid As New ArrayList
                    'Get history data ==============================================
                    Dim dt As New DataTable
                    Dim x As New BelsaVik.Database.DbExecute
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQL = "SELECT COUNT(distinct r.vdid) AS recpQT"
                        strSQL &= " FROM lib_acqquotation q,"
                        strSQL &= " lib_acqquotationlist ql,"
                        strSQL &= " lib_acqresponse r,lib_acqbib b"
                        strSQL &= " WHERE(ql.qtid = q.qtid)"
                        strSQL &= " and r.qtid=q.qtid"
                        strSQL &= " and r.acqitemid in (select i.acqitemid from lib_acqitem i where i.acqbibid=" & .Rows(i).Item("acqbibid").ToString & ")"
                        strSQL &= " and q.qtid='" & .Rows(i).Item("qtid").ToString & "'"
                        Dim recvQty As Integer = CInt(x.GetResult(strSQL))
                        'check sended qty
                        strSQL = "SELECT COUNT(distinct ql.acqitemid) AS sendQT"
                        strSQL &= " FROM lib_acqquotation q,"
                        strSQL &= " lib_acqquotationlist ql"
                        strSQL &= " WHERE ql.qtid = q.qtid"
                        strSQL &= " and q.qtid='" & .Rows(i).Item("qtid").ToString & "'"
                        strSQL &= " and ql.acqitemid in (select i.acqitemid from lib_acqitem i where i.acqbibid=" & .Rows(i).Item("acqbibid").ToString & ")"
                        Dim sendQt As Integer = CInt(x.GetResult(strSQL))

                    Next
                End With
            End If

            ' Queries again and rebuilds the master grid; when nothing is returned, the detail
            ' grid is cleared too, so it cannot show vendors of a resource that is no longer
            ' listed.
            ResourceDT = objQuotation.QueryCompareResourceCount("", "401,402", " >= '" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'")
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvCompareResource.Rows.Clear()
                dgvCompareResourceDetail.Rows.Clear()
            Else
                dgvCompareResource.Rows.Clear()
                With ResourceDT
                    For i As Integer = 0 To ResourceDT.Rows.Count - 1
                        ' Blank quantities are stored as "0" so the grid shows a number, and so
                        ' the later CInt calls on the quantity cells do not fail on an empty
                        ' string.
                        If .Rows(i).Item("vdqty").ToString = "" Then
                            .Rows(i).Item("vdqty") = "0"
                        End If
                        If .Rows(i).Item("quantity").ToString = "" Then
                            .Rows(i).Item("quantity") = "0"
                        End If
                        ' The cell order must match the grid's column order: the check cell (the
                        ' string "False"), the 1-based sequence, the priority name, lists, ISBN,
                        ' the short end date, the three quantities, and acqbibid last for later
                        ' lookups.
                        dgvCompareResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("PRIONAME").ToString, .Rows(i).Item("LISTS").ToString, .Rows(i).Item("isbn").ToString,
                                                    objClass.ConvertShortDate(.Rows(i).Item("qtenddate").ToString), .Rows(i).Item("qty").ToString, .Rows(i).Item("quantity").ToString, .Rows(i).Item("vdqty").ToString, .Rows(i).Item("acqbibid").ToString)
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_QuotationDetail()
        Try
            Dim objResponse As New DataTable
            ' The empty second argument means the detail is looked up by the selected acqbibid
            ' alone.
            objResponse = objQuotation.QueryCompareDetail(_ACQBIBID, "")
            If objResponse Is Nothing OrElse objResponse.Rows.Count = 0 Then
                dgvCompareResourceDetail.Rows.Clear()
            Else
                dgvCompareResourceDetail.Rows.Clear()
                With objResponse
                    For i As Integer = 0 To objResponse.Rows.Count - 1
                        ' Only offer is defaulted to "0"; a blank price still makes CDbl throw,
                        ' and the Catch below then shows code 2.1 and the grid keeps the rows
                        ' already added.
                        If .Rows(i).Item("offer").ToString = "" Then
                            .Rows(i).Item("offer") = "0"
                        End If
                        ' Prices and offers are formatted with "#,##0.00", so 1234.5 is shown as
                        ' "1,234.50".
                        dgvCompareResourceDetail.Rows.Add((i + 1).ToString, .Rows(i).Item("vdid").ToString, .Rows(i).Item("vdname").ToString,
                                                          CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"),
                                                          .Rows(i).Item("discount").ToString,
                                                          CDbl(.Rows(i).Item("offer").ToString.ToString).ToString("#,##0.00"),
                                                          .Rows(i).Item("quantity").ToString,
                                                          .Rows(i).Item("transfertime").ToString,
                                                          objClass.ConvertShortDate(.Rows(i).Item("priceuntil").ToString),
                                                          .Rows(i).Item("acqbibid").ToString
                                                          )
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Select_ACQBIBIDList()
        BIBIDList = New ArrayList
        For Each row As DataGridViewRow In dgvCompareResource.Rows
            ' Column 0 is the check column; CBool accepts both the "False" string added at load
            ' time and the Boolean that the click handler writes.
            If CBool(row.Cells(0).Value) Then
                BIBIDList.Add(row.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub

    Private Sub dgvCompareResource_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCompareResource.SelectionChanged
        Try
            ' When the grid is cleared, CurrentRow can be Nothing; the resulting exception is
            ' ignored by the empty Catch, and the detail grid is left as it was.
            _ACQBIBID = dgvCompareResource.CurrentRow.Cells("Colacqbibid").Value.ToString
            Load_QuotationDetail()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvCompareResource_Click(sender As Object, e As EventArgs) Handles dgvCompareResource.Click
        If dgvCompareResource.RowCount > 0 Then
            ' All check cells are cleared first, so at most one row is ever checked.
            For i As Integer = 0 To dgvCompareResource.RowCount - 1
                dgvCompareResource.Rows(i).Cells("ColCheck").Value = False
            Next
            ' After the loop the current cell is always False, so the Else branch runs and each
            ' click leaves the clicked row as the only checked one.
            If CBool(dgvCompareResource.CurrentRow.Cells("ColCheck").Value) Then
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        ' Without this permission nothing is selected or written; only a warning is shown.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQQUOTATIONFLAG") Then
            MessageBox.Show("คุณไม่มีสิทธิ์ในการทำรายการตกลงราคา" & vbCrLf & "โปรดติดต่อผู้ดูแลระบบ", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Select_ACQBIBIDList()
            If BIBIDList.Count = 0 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการทรัพยากรที่ต้องการสิ้นสุดการเสนอราคา"), "",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                ItemIDList = ""
                For Each bibID As String In BIBIDList
                    ItemIDList &= bibID.ToString & ","
                Next
                ' Drops the trailing comma, so ids 12 and 15 become "12,15"; BIBIDList is known to
                ' be non-empty here, so the length is at least 2.
                ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
                Dim x As New BelsaVik.Database.DbExecute
                Dim itemList As New ArrayList
                If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการสิ้นสุดการเสนอราคาหรือไม่"), "",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Try
                        For Each row As DataGridViewRow In dgvCompareResource.Rows
                            If CBool(row.Cells("ColCheck").Value) Then
                                Dim dtItem As New DataTable
                                itemList = New ArrayList
                                Dim strItemID As String = ""
                                Dim strEndDate As String = ""
                                Dim qty As Integer = 0
                                Dim quoQty As Integer = 0
                                Dim strFilter As String = "acqbibid = " & row.Cells("Colacqbibid").Value.ToString
                                ' The filter reads like "acqbibid = 12"; if ResourceDT has no
                                ' matching row, foundRows(0) throws and the outer Catch shows code
                                ' 3.1.
                                Dim foundRows() As DataRow = ResourceDT.Select(strFilter)
                                dtItem = objQuotation.QueryCompareItemnBIB(foundRows(0).Item("acqbibid").ToString)
                                ' An empty item table means no vendor has quoted, so the method
                                ' warns and returns without ending anything.
                                If dtItem.Rows.Count > 0 Then
                                    strEndDate = objClass.ConvertLongDate(dtItem.Rows(0).Item("QTENDDATE").ToString)
                                    qty = CInt(row.Cells("ColQTY").Value.ToString)
                                    quoQty = CInt(row.Cells("ColQuoQTY").Value.ToString)
                                    ' For example, 3 quoted against 5 wanted triggers an extra
                                    ' confirmation; answering No leaves the whole method.
                                    If quoQty < qty Then
                                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "มีจำนวนที่เสนอราคาน้อยกว่าจำนวนที่ต้องการจัดซื้อ vbCrLf ยืนยันให้ทรัพยากรสิ้นสุดการเสนอราคาหรือไม่"), "",
                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        Else
                                            ' Exit Sub stops the loop over all checked rows, not
                                            ' just the current one, and any updates already run
                                            ' for earlier rows stay in place.
                                            Exit Sub
                                        End If
                                    End If
                                    ' The end date from the first item row is passed into the
                                    ' message so that the user sees when quotation was due to
                                    ' close.
                                    If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "วันสิ้นสุดการเสนอราคาคือวันที่ {0} vbCrLf ต้องการสิ้นสุดการเสนอราคาหรือไม่", strEndDate), "",
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        Dim strReason As String = ""
                                        Using frmExpire As New FrmExpireQuotation
                                            ' Cancelling the reason dialog also leaves the method,
                                            ' so no update runs without a reason.
                                            If frmExpire.ShowDialog() = DialogResult.OK Then
                                                strReason = frmExpire._Reason
                                            Else
                                                Exit Sub
                                            End If
                                        End Using
                                        For i As Integer = 0 To dtItem.Rows.Count - 1
                                            itemList.Add(dtItem.Rows(i).Item("acqitemid").ToString)
                                        Next
                                        strItemID = ""
                                        For Each itemID As String In itemList
                                            ' Each item is updated twice in turn: its PROCESSID is
                                            ' set to 404, then its responses get the expiry
                                            ' comment and date.
                                            strSQL = "update lib_acqitem set PROCESSID=404"
                                            strSQL &= " where acqitemid = " & itemID.ToString
                                            x.Execute(strSQL)
                                            strSQL = "update lib_acqresponse set "
                                            ' Single quotes in the reason are doubled, so O'Neil
                                            ' is written as O''Neil and stays inside the SQL
                                            ' string literal.
                                            strSQL &= " EXPIRECOMMENT='" & Replace(strReason, "'", "''") & "'"
                                            ' The expiry date comes from the server clock in
                                            ' yyyyMMdd form, which matches the format used by the
                                            ' load query's date condition.
                                            strSQL &= ",EXPIREDATE= '" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                                            strSQL &= " where acqitemid = " & itemID.ToString
                                            x.Execute(strSQL)
                                        Next
                                        MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        ' Reloads the master grid so that the ended resource drops
                                        ' out of the list.
                                        Load_CompareResource()
                                    End If
                                Else
                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่สามารถกำหนดให้ทรัพยากรสิ้นสุดการเสนอราคา เนื่องจากไม่มีตัวแทนจำหน่ายเสนอราคา"), "",
                                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        Next
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "",
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If
            End If
        End If
    End Sub

End Class
