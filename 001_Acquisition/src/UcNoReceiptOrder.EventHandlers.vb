' Handles the button, grid, combo-box and toolbar events of this control, which records the
' receipt check of selected acquisition items. Select_ACQBIBIDList fills the shared List, which is
' joined into AcqItemList before New_Examine, Insert_Examine or Add_Examine is called. After a
' successful save, the vendor, order and cash lists are reloaded, the four filter combos are reset
' to "0" and the inputs are cleared. The save path then builds per-policy budget figures in
' GetCutDetail from rList and passes them to DlgBudgetDetailForCut. The toolbar buttons choose or
' edit the examining team kept in ExaTeam.
Imports BelsaVik

Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

#Region "Button"
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ''เลือกรายการที่จะเริ่มตรวจรับใหม่
        Select_ACQBIBIDList()
        ' Nothing is selected, so the handler stops before any text or database work. This
        ' guarantees that List holds at least one item for the join below.
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกทรัพยากรที่ต้องการเริ่มการจัดซื้อจัดหาใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Cursor = Cursors.Default
            Exit Sub
        End If
        AcqItemList = ""
        For Each d As String In List
            AcqItemList &= d.ToString & ","
        Next
        ' Drops the trailing comma left by the loop. For example, List {"5","9"} gives "5,9," and
        ' then "5,9". Because the check above makes List non-empty, the length is always at least
        ' 2.
        AcqItemList = Mid(AcqItemList, 1, Len(AcqItemList) - 1)
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ยืนยันการเริ่มจัดซื้อใหม่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If New_Examine() Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลการตรวจรับเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Query_Vendor()
                Query_Order("")
                Query_BRCash()
                Query_CRTCash()
                ' The combos are reset only after their sources have been reloaded. Query_AcqItem
                ' then runs in "clear" mode with the vendor value that was just set to "0".
                SelectValue(cmbVendor, "0")
                SelectValue(cmbPO, "0")
                SelectValue(cmbBRC, "0")
                SelectValue(cmbCRT, "0")
                Query_AcqItem("clear", cmbVendor.SelectedValue.ToString, TabNo)
                txtINVCode.Text = ""
                txtPath.Text = ""
                txtReceiptNo.Text = ""
            End If
        End If
    End Sub

    ''ดึงงบจาก Detail
    Private Function GetCutDetail() As DataTable
        Try
            Dim db As New Database.DbExecute
            Dim idlist As String = ""
            ' Expects rList to hold at least one item id. If anything in this method fails, the
            ' catch reports it instead.
            For Each id As String In rList
                idlist += id.ToString & ","
            Next
            idlist = Mid(idlist, 1, Len(idlist) - 1)
            ' Totals netprice per unit policy (upid) for the chosen items and joins each upid to
            ' its budget, its unit and that unit's balance fields. The SQL concatenates the unit's
            ' Thai name and the budget year into unitname.
            strSQL = ("select sum(i.netprice) as netprice,i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance,uc.amount,u.unitnamethai || ' ' || b.year as unitname")
            strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
            strSQL &= " where i.acqitemid in (" & idlist & ")"
            strSQL &= " and i.upid = uc.upid"
            strSQL &= " and uc.budgetid = b.budgetid"
            strSQL &= " and uc.unitid = u.unitid"
            strSQL &= " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance,uc.amount,u.unitnamethai || ' ' || b.year"
            afterCut = db.GetRows(strSQL)
            ' The same query is run twice. afterCut and beforeCut therefore start as separate
            ' tables with identical rows.
            beforeCut = db.GetRows(strSQL)
            '----------------List to Dictionary-------------
            Dim dtCut As New DataTable
            dtCut = afterCut.Copy
            ' Keying dtCut on upid lets Rows.Contains and Rows.Find below look up a policy row
            ' directly.
            dtCut.PrimaryKey = New DataColumn() {dtCut.Columns("upid")}
            dtCut.Columns.Add("before")
            For Each dr As DataRow In beforeCut.Rows
                If Not dtCut.Rows.Contains(dr.Item("upid")) Then
                    Dim dt As DataRow = dtCut.NewRow
                    dt.Item("upid") = dr.Item("upid")
                    ' "before" is the balance plus this batch's netprice. For example, a balance
                    ' of 8,000 and a netprice of 2,000 store 10,000. A upid that is missing from
                    ' dtCut gets a new row that holds only upid and "before".
                    dt.Item("before") = dr.Item("balance") + dr.Item("netprice")
                    dtCut.Rows.Add(dt)
                Else
                    dtCut.Rows.Find(dr.Item("upid")).Item("before") = dr.Item("balance") + dr.Item("netprice")
                End If
            Next
            Return dtCut
        Catch ex As Exception
            ' The error code has the form 06.<formID>.12.1, followed by the exception text. The
            ' caller then receives Nothing instead of a table.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 12, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    '''''บันทึกการเริ่มตรวจรับศูนย์
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Select_ACQBIBIDList()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกทรัพยากรที่ต้องการบันทึกผลการตรวจรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Cursor = Cursors.Default
            Exit Sub
        End If
        AcqItemList = ""
        ' rList is emptied before saving. GetCutDetail later reads it when it builds the budget
        ' table.
        rList.Clear()
        For Each d As String In List
            AcqItemList &= d.ToString & ","
        Next
        AcqItemList = Mid(AcqItemList, 1, Len(AcqItemList) - 1)
        ' The receipt number is checked before the invoice number, and focus moves to the first
        ' empty box.
        If txtReceiptNo.TextLength = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "โปรดระบุเลขที่ใบตรวจรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtReceiptNo.Select()
            Exit Sub
        ElseIf txtINVCode.TextLength = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "โปรดระบุเลขที่ใบเสร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtINVCode.Select()
            Exit Sub
        End If
        ' The receipt number is captured here because txtReceiptNo is cleared further down, before
        ' the budget-cut dialog needs it.
        Dim cutID As String = txtReceiptNo.Text
        Dim total As Double = 0
        ' Only ticked rows are validated and added to total, which is the sum of price × quantity.
        ' For example, 250.00 × 3 plus 100.00 × 2 gives 950. The first invalid row shows its
        ' ColNO1 number and aborts the whole save.
        For Each row As DataGridViewRow In DgvReceipt.Rows
            If CBool(row.Cells("Colcheck1").Value) Then
                If IsNumeric(row.Cells("ColrecpQty").Value.ToString) = False Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "รายการที่ {0} ระบุจำนวนเป็นตัวเลข", row.Cells("ColNO1").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf IsNumeric(row.Cells("ColInvoicePrice1").Value.ToString) = False Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "รายการที่ {0} ระบุราคาเป็นตัวเลข", row.Cells("ColNO1").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf CInt(row.Cells("ColrecpQty").Value.ToString) > CInt(row.Cells("Colrange").Value.ToString) Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "รายการที่ {0} จำนวนที่ซื้อจริงต้องไม่เกินจำนวนที่ตรวจรับไม่สมบูรณ์ ({1} เล่ม)", row.Cells("ColNO1").Value.ToString, row.Cells("Colrange").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    total += CDbl(row.Cells("ColInvoicePrice1").Value.ToString) * CDbl(row.Cells("ColrecpQty").Value.ToString)
                End If
            End If
        Next
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ยืนยันการตรวจรับทรัพยากรหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The If operator evaluates only the chosen branch. When receiveMode is True only
            ' Insert_Examine runs; otherwise only Add_Examine runs.
            If If(receiveMode, Insert_Examine(), Add_Examine()) Then
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ต้องการบันทึกค่าใช้จ่ายเพิ่มเติมในการตรวจรับหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim dtAdd As New DataTable
                    ' The extra-cost dialog receives the receipt number, the computed total and
                    ' acqitemidlist.
                    Dim dlgAdd As New DlgAddReceipt(txtReceiptNo.Text, total, acqitemidlist, DlgAddReceipt.type.resource)
                    If dlgAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' sumAdd changes only when the dialog returns OK. If the user declines or
                        ' cancels, sumAdd keeps the value it held before and that value goes to
                        ' the budget dialog.
                        sumAdd = dlgAdd.addReceipt
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลการตรวจรับเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลการตรวจรับเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Query_Vendor()
                Query_Order("")
                Query_BRCash()
                Query_CRTCash()
                SelectValue(cmbVendor, "0")
                SelectValue(cmbPO, "0")
                SelectValue(cmbBRC, "0")
                SelectValue(cmbCRT, "0")
                Query_AcqItem("clear", cmbVendor.SelectedValue.ToString, TabNo)
                txtINVCode.Text = ""
                txtPath.Text = ""
                txtReceiptNo.Text = ""
                ''หักงบ
                Dim dlgCut As New DlgBudgetDetailForCut(GetCutDetail, cutID, sumAdd)
                If dlgCut.ShowDialog = Windows.Forms.DialogResult.OK Then
                End If
            End If
        End If
    End Sub

    '''''แก้ไขการตรวจรับ
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Unlocks the invoice and receipt boxes and gives them the normal editable border and
        ' background.
        txtINVCode.ReadOnly = False
        txtINVCode.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        txtINVCode.BackColor = SystemColors.Window
        txtReceiptNo.ReadOnly = False
        txtReceiptNo.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        txtReceiptNo.BackColor = SystemColors.Window
    End Sub
#End Region

    ''#Dgv ราคาต่อรายการจะขึ้น //.00 เลย (Dgv ใบเสร็จรับเงิน)
    Private Sub DgvReceipt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvReceipt.CellEndEdit
        ' Reformats the price of the current row whichever cell was edited. For example, "1250"
        ' becomes "1,250.00". Text that CDbl cannot parse throws, the empty catch swallows it, and
        ' the cell is left as typed.
        If DgvReceipt.Rows.Count > 0 Then
            Try
                DgvReceipt.CurrentRow.Cells("ColInvoicePrice1").Value = CDbl(DgvReceipt.CurrentRow.Cells("ColInvoicePrice1").Value.ToString).ToString("#,##0.00")
            Catch ex As Exception

            End Try
        End If

    End Sub

#Region "CheckAll"
    '''''''ติ๊กทั้งหมด Dgv ตรวจรับ
    Private Sub DgvReceipt_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvReceipt.CellContentClick
        Try
            Cursor = Cursors.WaitCursor
            ' Commits the pending check-box edit so that Cells(0).Value reflects the click before
            ' the rows are scanned.
            DgvReceipt.EndEdit()
            If DgvReceipt.Rows.Count > 0 Then
                Dim checked As Int32 = 0
                ' While the header box is ticked, any row that is unset or unticked clears it.
                If ckbAll1.Checked = True Then
                    For i As Integer = 0 To DgvReceipt.RowCount - 1 Step 1
                        If DgvReceipt.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll1.Checked = False
                            Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(DgvReceipt.Rows(i).Cells(0).Value) = False Then
                            ckbAll1.Checked = False
                            Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAll1.Checked = False Then
                    ' While the header box is clear, unset rows are skipped but not counted, and
                    ' any unticked row ends the scan. The header is ticked only when every row is
                    ' ticked. For example, 4 of 4 rows ticked sets it, but 3 ticked plus 1 unset
                    ' does not.
                    For j As Integer = 0 To DgvReceipt.RowCount - 1 Step 1
                        If DgvReceipt.Rows(j).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf CBool(DgvReceipt.Rows(j).Cells(0).Value) = False Then
                            Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(DgvReceipt.Rows(j).Cells(0).Value) = True Then
                            checked += 1
                        End If
                    Next
                    If checked = DgvReceipt.Rows.Count Then ckbAll1.Checked = True
                End If
            Else

            End If
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    '''''''''''''''''''' Combobox changed
    Private Sub cmbCRT_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCRT.SelectionChangeCommitted
        ' BRCFLAG records that the CRT list, not the BRC list, is the active source. The other
        ' three combos are reset so that only one filter applies.
        BRCFLAG = False
        SelectValue(cmbVendor, "0")
        SelectValue(cmbPO, "0")
        SelectValue(cmbBRC, "0")
        Query_AcqItem("crt", cmbCRT.SelectedValue.ToString, TabNo)
    End Sub
    Private Sub cmbBRC_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBRC.SelectionChangeCommitted
        ' This mirrors the CRT handler, but sets BRCFLAG and loads items in "brc" mode.
        BRCFLAG = True
        SelectValue(cmbVendor, "0")
        SelectValue(cmbPO, "0")
        SelectValue(cmbCRT, "0")
        Query_AcqItem("brc", cmbBRC.SelectedValue.ToString, TabNo)
    End Sub
    Private Sub cmbLocation_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectionChangeCommitted
        SelectValue(cmbVendor, "0")
        SelectValue(cmbPO, "0")
        SelectValue(cmbBRC, "0")
        SelectValue(cmbCRT, "0")
        ' A new location empties the grid and reloads all four selection lists for it.
        DgvReceipt.Rows.Clear()
        Query_Vendor()
        Query_Order("")
        Query_BRCash()
        Query_CRTCash()
    End Sub

    ''''''''''renew ทีม
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        InitLoad()
    End Sub
    ''''''''''''เพิ่มทีมใหม่
    Private Sub tsnEnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsnEnew.Click
        Dim dlg As DlgSelectExaminTeam = New DlgSelectExaminTeam
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ExaTeam changes only when the team dialog returns OK, and the team display is then
            ' reloaded.
            ExaTeam = dlg._ExTeam
            Query_ExamineTeam()
        End If
    End Sub
    ''''''''Edit
    Private Sub tsbEedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEedit.Click
        ' Opens the current ExaTeam for editing and requeries the team only if the dialog returns
        ' OK.
        Dim dlg As DlgPOAcqAddExamin = New DlgPOAcqAddExamin(ExaTeam, DlgPOAcqAddExamin.OpenMode.Edit_Record)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_ExamineTeam()
        End If
    End Sub

    ''''''''''Edit Default
    Private Sub tsbEdefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdefault.Click
        Try

            ' Fetches the team id flagged as both default and in use. Errors are reported with
            ' code 06.<formID>.13.1.
            strSQL = ("select excteamid from lib_acqexaminteam where defaultflag=1 and useflag=1")
            Dim db As New Database.DbExecute
            ExaTeam = db.GetResult(strSQL)
            Query_ExamineTeam()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 13, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
