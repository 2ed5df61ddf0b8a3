Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class UcQuotationResponse
    Inherits System.Windows.Forms.UserControl

#Region "Load Add Expand Node"
    Private Sub nodeExpand(ByVal parentNode As BelsaVik.TreeGridNode, ByVal indexID As String)
        Try
            strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMETH,vd.VDNAMEENG) as VDNAMETHAI,vd.vdid,q.QTENDDATE"
            strSQL += " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
            strSQL += ",lib_acqitem i,lib_acqquotationlist ql"
            strSQL += " where s.qtid = q.qtid"
            strSQL += " and s.vdid = vd.vdid"
            strSQL += " AND ql.acqitemid  =i.acqitemid"
            strSQL += " and ql.qtid=q.qtid"
            strSQL += " and q.qtid=" & indexID
            strSQL += " and s.qtflag<>2"
            strSQL += " ORDER BY q.qtid"

            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = dbExec.GetRows(strSQL)
            If dbExec.GetError <> "" Then
                MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "02", formID, 9, 2)) & vbNewLine & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                parentNode.Collapse()
                Exit Sub
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim node As BelsaVik.TreeGridNode
                node = parentNode.Nodes.Add("")
                node.Cells(dgvQuotation.Columns("ColKey").Index).Value = dt.Rows(i)("vdnamethai").ToString
                node.Cells(dgvQuotation.Columns("ColQTID").Index).Value = dt.Rows(i)("qtid").ToString
                node.Cells(dgvQuotation.Columns("ColVDID").Index).Value = dt.Rows(i)("vdid").ToString
 
                If CheckQTFlag(dt.Rows(i)("qtid").ToString, dt.Rows(i)("vdid").ToString) = "1" Then
                    node.Cells(dgvQuotation.Columns("Colcomplete").Index).Value = My.Resources.Complete16
                Else
                    node.Cells(dgvQuotation.Columns("Colcomplete").Index).Value = My.Resources.minus_circle
                End If

                node = Nothing
            Next
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Function CheckQTFlag(ByVal qtid As String, ByVal vdid As String) As String
        Try
            strSQL = "SELECT S.QTFLAG"
            strSQL += " FROM LIB_ACQQUOTATION Q,LIB_ACQVENDOR V,LIB_ACQSENDQUO S"
            strSQL += " WHERE Q.QTID = " & qtid
            strSQL += " AND V.VDID= S.VDID"
            strSQL += " AND S.QTID=Q.QTID"
            strSQL += " AND S.VDID=" & vdid

            Dim dbExec As New BelsaVik.Database.DbExecute
            Return dbExec.GetResult(strSQL)
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
#End Region
    Private Sub Select_ACQITEMIDList()
        List = New ArrayList
        For Each row As DataGridViewRow In dgvQuotationResource.Rows
            List.Add(row.Cells("ColACQBIBID").Value.ToString())

        Next
        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
        Else
            ItemIDList = ""
            For Each ACQITEMID As String In List
                ItemIDList += ACQITEMID.ToString() + ","
            Next
            ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
        End If

    End Sub
#Region "Function Load Detail"
    Private Sub Load_Detail(ByVal qtid As String, ByVal vdid As String, ByVal isSaved As Boolean)
        Try
            rDT = objQuotation.QueryQuotationResponse(qtid, vdid, isSaved)
            If rDT Is Nothing OrElse rDT.Rows.Count = 0 Then
                dgvQuotationResource.Rows.Clear()
            Else
                dgvQuotationResource.Rows.Clear()
                With rDT
                    For i As Integer = 0 To rDT.Rows.Count - 1
                        dgvQuotationResource.Rows.Add(CStr(False), (i + 1).ToString(), .Rows(i)("ACQBIBID").ToString, .Rows(i)("complete"), .Rows(i)("itemTitle").ToString(), .Rows(i)("isbn").ToString(), .Rows(i)("quantity").ToString(), .Rows(i)("locationid").ToString(), .Rows(i)("ToolTip").ToString(), .Rows(i)("qtflag").ToString())
                    Next
                    dgvQuotationResource.Rows(0).Cells("Colcheck").Value = True
                    dtpQuoEnd.Value = BelsaVik.Dates.DateTime.Format(.Rows(0)("qtenddate").ToString, "/")
                End With
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If
    End Sub
#End Region
#Region "Select Resource"
    Private Sub dgvQuotationResource_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs)
        dgvQuotationResource.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
    End Sub
#End Region
#Region "Load Quotation Detail"
    Private Sub Load_QuotationDetail(ByVal acqbibid As String)
        Try
            Dim tempDT As New DataTable
            tempDT = objQuotation.QueryCompareDetail(acqbibid, _VDID)
            If tempDT Is Nothing OrElse tempDT.Rows.Count = 0 Then
                txtPrice.Text = ""
                txtQuoNo.Text = ""
                txtTransferTime.Text = ""
                txtNetPrice.Text = ""
            Else
                txtPrice.Text = CDbl(tempDT.Rows(0)("price").ToString).ToString("#,##0.00")
                txtNetPrice.Text = CDbl(tempDT.Rows(0)("offer").ToString.ToString).ToString("#,##0.00")
                txtQuoNo.Text = tempDT.Rows(0)("quono").ToString
                txtQuantity.Text = tempDT.Rows(0)("quantity").ToString
                txtTransferTime.Text = tempDT.Rows(0)("transfertime").ToString
                dtpQuoNo.Value = BelsaVik.Dates.DateTime.Format(tempDT.Rows(0)("QUODATE").ToString, "/")
                dtpQuoEnd.Value = BelsaVik.Dates.DateTime.Format(tempDT.Rows(0)("priceuntil").ToString, "/")
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 12, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GetQuoNo(ByVal qtid As String, ByVal vdid As String)
        Dim _DT As New DataTable
        Dim dbExec As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select quono,transfertime from lib_acqresponse where qtid='" & Replace(qtid, "'", "''") & "' and vdid='" & Replace(vdid, "'", "''") & "'"
            _DT = dbExec.GetRows(strSQL)
            If _DT Is Nothing OrElse _DT.Rows.Count = 0 Then
                txtQuoNo.Text = ""
                txtTransferTime.Text = ""
            Else
                txtQuoNo.Text = _DT.Rows(0)("quono").ToString()
                txtTransferTime.Text = _DT.Rows(0)("transfertime").ToString()
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 13, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

    Private Sub dgvQuotationResource_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvQuotationResource.SelectionChanged
        Try

            sumQTY = dgvQuotationResource.CurrentRow.Cells("Colquantity").Value.ToString
            txtQuantity.Text = sumQTY
            Load_QuotationDetail(dgvQuotationResource.CurrentRow.Cells("ColACQBIBID").Value.ToString)

            GetQuoNo(_QTID, _VDID)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvQuotationResource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvQuotationResource.Click
        If dgvQuotationResource.RowCount > 0 Then
            For row As Integer = 0 To dgvQuotationResource.RowCount - 1
                dgvQuotationResource.Rows(row).Cells("Colcheck").Value = False
            Next
            If CBool(dgvQuotationResource.CurrentRow.Cells("Colcheck").Value) Then
                dgvQuotationResource.CurrentRow.Cells("Colcheck").Value = False
            Else
                dgvQuotationResource.CurrentRow.Cells("Colcheck").Value = True
            End If
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If rdbREC.Checked Then
            isSaved = True
        Else
            isSaved = False
        End If
        Query_QuotationDocument2(isSaved)
        Load_Doc(0)
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchVendor, "9999")
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                btnSearch_Click(sender, EventArgs.Empty)
                Me.Cursor = Cursors.Default
        End Select
    End Sub
    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave
        Try
            If txtPrice.TextLength Then
                txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)
                If IsNumeric(txtPrice.Text) Then
                    txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                Else
                    MessageBox.Show("ระบุราคาเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Exit Sub
                End If
            Else
                txtPrice.Text = "0.00"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtNetPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetPrice.Leave
        Try
            If txtNetPrice.TextLength Then
                txtNetPrice.Text = objClass.ReTextToInsert(txtNetPrice.Text)
                If IsNumeric(txtNetPrice.Text) Then
                    txtNetPrice.Text = CDbl(txtNetPrice.Text).ToString("#,##0.00")
                    If Not IsNumeric(Replace(txtPrice.Text, ",", "")) Then
                        txtDiscount.Clear()
                        Exit Sub
                    End If
                    Dim tempdis As String
                    tempdis = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00")
                    txtDiscount.Text = tempdis.ToString
                Else
                    MessageBox.Show("ระบุราคาเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNetPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetPrice.Select))
                    Exit Sub
                End If
            Else
                txtNetPrice.Text = txtPrice.Text
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        ' Only allow keys 0-9,comma,period(dot) and control keys
        Select Case Asc(e.KeyChar)
            Case Asc("0") To Asc("9") : Exit Sub ' 0-9
            Case Asc(",") : Exit Sub ' comma
            Case Asc(".") : Exit Sub ' dot
            Case 0 To 31 : Exit Sub ' control keys (backspace)
            Case 127 : Exit Sub ' (delete button)
        End Select
        e.Handled = True
    End Sub
    Private Sub txtNetPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetPrice.KeyPress
        ' Only allow keys 0-9,comma,period(dot) and control keys
        Select Case Asc(e.KeyChar)
            Case Asc("0") To Asc("9") : Exit Sub ' 0-9
            Case Asc(",") : Exit Sub ' comma
            Case Asc(".") : Exit Sub ' dot
            Case 0 To 31 : Exit Sub ' control keys (backspace)
            Case 127 : Exit Sub ' (delete button)
        End Select
        e.Handled = True
    End Sub
    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        ' Only allow keys 0-9 and control keys
        Select Case Asc(e.KeyChar)
            Case Asc("0") To Asc("9") : Exit Sub ' 0-9
            Case 0 To 31 : Exit Sub ' control keys (backspace)
            Case 127 : Exit Sub ' (delete button)
        End Select
        e.Handled = True
    End Sub
    Private Sub txtTransferTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTransferTime.KeyPress
        ' Only allow keys 0-9 and control keys
        Select Case Asc(e.KeyChar)
            Case Asc("0") To Asc("9") : Exit Sub ' 0-9
            Case 0 To 31 : Exit Sub ' control keys (backspace)
            Case 127 : Exit Sub ' (delete button)
        End Select
        e.Handled = True
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_Doc(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_Doc(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_Doc(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Load_Doc(pageNo)
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Query_QuotationDocument2(False)
        Load_Doc(0)
    End Sub

    Private Sub tgvQuotation_NodeExpanding(ByVal sender As Object, ByVal e As BelsaVik.ExpandingEventArgs) Handles dgvQuotation.NodeExpanding
        If e.Node.Nodes.Count = 0 Then Exit Sub
        e.Node.Nodes.Clear()
        nodeExpand(e.Node, e.Node.Cells("ColQTID").Value.ToString)
        dgvQuotation.EndEdit()
    End Sub

    Private Sub tgvQuotation_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvQuotation.SelectionChanged
        Try
            If CStr(dgvQuotation.CurrentRow.Cells("ColVDID").Value) = "" Then
                dgvQuotationResource.Rows.Clear()
            Else
                _QTID = dgvQuotation.CurrentRow.Cells("ColQTID").Value
                _VDID = dgvQuotation.CurrentRow.Cells("ColVDID").Value
                txtVendorName.Text = GetVendor(_VDID)
                Load_Detail(_QTID, _VDID, isSaved)
            End If
            If (isSaved) Then
                btnSave.Enabled = False
            Else
                btnSave.Enabled = True
            End If

        Catch ex As Exception
            dgvQuotationResource.Rows.Clear()
        End Try
    End Sub

    Private Function CheckResource(qtid As String) As Boolean
        Try
            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim result As New DataTable
            Dim sumItm As Integer = 0
            Dim qtflag As Integer = 0

            strSQL = "select count(ql.acqitemid) as qty,sum(ql.qtflag) as quantity"
            strSQL += " from lib_acqquotationlist ql,lib_acqquotation q"
            strSQL += " where ql.qtid = q.qtid"
            strSQL += " and ql.qtid=" + qtid

            result = dbExec.GetRows(strSQL)

            If ((result.Rows.Count <> 0) And (Not result Is Nothing)) Then
                sumItm = result.Rows(0)("qty").ToString()
                qtflag = result.Rows(0)("quantity").ToString()
                If (sumItm = qtflag) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 14, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    Private Function CheckQuantity(acqbibid As String) As Boolean
        Try
            Dim result As New DataTable
            strSQL = "SELECT b.acqbibid,COUNT(r.acqitemid) AS qtyitem,"
            strSQL += " b.title || ' / ' || b.author AS itemlist,b.isbn,"
            strSQL += " r.discount,"
            strSQL += " r.offer,"
            strSQL += " r.price,"
            strSQL += " r.priceuntil,"
            strSQL += " SUM(r.quantity)   AS quantity,"
            strSQL += " r.quodate,"
            strSQL += " r.vdid,"
            strSQL += " r.transfertime,"
            strSQL += " r.qtid ,"
            strSQL += " r.selectflag,"
            strSQL += " NVL(v.VDNAMETH,v.VDNAMEENG) AS vdname"
            strSQL += " FROM lib_acqresponse r,lib_acqitem i,lib_acqbib b,lib_acqvendor v"
            strSQL += " WHERE r.qtid = " & _QTID
            strSQL += " and b.acqbibid=" & acqbibid
            strSQL += " AND r.acqitemid =i.acqitemid"
            strSQL += " AND i.acqbibid  =b.acqbibid"
            strSQL += " AND v.vdid      =r.vdid"
            strSQL += " GROUP BY b.acqbibid,b.title || ' / ' || b.author,b.isbn,"
            strSQL += " r.discount,"
            strSQL += " r.offer,"
            strSQL += " r.price,"
            strSQL += " r.priceuntil,"
            strSQL += " r.quodate,"
            strSQL += " r.vdid,"
            strSQL += " r.transfertime,"
            strSQL += " r.qtid,"
            strSQL += " r.selectflag,"
            strSQL += " NVL(v.VDNAMETH, v.VDNAMEENG)"
            strSQL += " ORDER BY r.offer,qtyitem DESC,r.transfertime,r.priceuntil DESC,r.quodate"

            Dim dbExec As New BelsaVik.Database.DbExecute
            result = dbExec.GetRows(strSQL)
            Dim sendquoteQty As Integer = 0
            strSQL = "select count(vdid) as vdid from lib_acqsendquo"
            strSQL += " where qtid=" & _QTID
            sendquoteQty = dbExec.GetResult(strSQL)
            Dim sumquoteQty As Integer = 0
            Dim totalitm As Integer = 0

            If ((result.Rows.Count <> 0) And (Not result Is Nothing)) Then
                For i As Integer = 0 To result.Rows.Count - 1
                    totalitm = result.Rows(i)("qtyitem").ToString()
                    sumquoteQty += CInt(result.Rows(i)("quantity").ToString())
                Next
                If ((sumquoteQty >= totalitm) AndAlso (sendquoteQty = result.Rows.Count)) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("{0}.{1}.{2}.{3}", "06", formID, 15, 1)) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        If Docdt IsNot Nothing AndAlso Docdt.Rows.Count > 0 Then Load_Doc(0)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtPage.Text) Then Load_Doc(Math.Max(CInt(txtPage.Text) - 1, 0))
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The status icon of a title tells whether its response is saved, in the text Colcomment holds.
    ''' </summary>
    Private Sub dgvQuotationResource_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvQuotationResource.CellFormatting
        If e.RowIndex >= 0 AndAlso dgvQuotationResource.Columns(e.ColumnIndex).Name = "Colstatus" Then
            dgvQuotationResource.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = CStr(dgvQuotationResource.Rows(e.RowIndex).Cells("Colcomment").Value)
        End If
    End Sub

    ''' <summary>Prints the request for quotation sent to the chosen vendor, as FrmContactVendor prints it.</summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        If _VDID = "" Then Exit Sub
        Dim docname As String = If(BelsaVik.LocalSettings.Default.SysCulture.ToString = "en", "quotation-EN", "quotation-TH")
        Dim dlg As New FrmShowDocument(objDoc.GetDocument("quotation", docname, True, _QTID, _VDID, 0, "", acqSort.Defaultvalue), FrmShowDocument.Doc.quo)
        dlg.ShowDialog()
    End Sub

    ''' <summary>Mails the request for quotation to the chosen vendor, as FrmContactVendor mails it.</summary>
    Private Sub tsbEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEmail.Click
        If _VDID = "" Then Exit Sub
        Dim docname As String = If(BelsaVik.LocalSettings.Default.SysCulture.ToString = "en", "quotation-EN", "quotation-TH")
        Dim dlg As New FrmShowEmail(objDoc.GetDocument("quotation", docname, False, _QTID, _VDID, 0, "", acqSort.Defaultvalue), FrmShowEmail.EmailType.quo)
        dlg.ShowDialog()
    End Sub

End Class
