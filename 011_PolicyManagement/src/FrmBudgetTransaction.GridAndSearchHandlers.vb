' Handles the grid, search, download and print events for the budget transfer and borrowing pages
' of the form. Selecting a borrowing row first runs Load_LendDetail, which copies the borrower and
' lender units with their codes, budgets and balances into form fields. It then sets _BORID and
' _payAmount and decides whether the pay button is shown. Search buttons and Enter in the search
' boxes reload the grids through Load_Transfer and Load_Lend. Clicking a file cell copies the
' attached document from under GetFilePath into a folder the user picks. The print buttons build a
' document table for the selected transfer or borrowing and show it in FrmBudgetDoc.
Imports System.Data
Imports PolicyManagement.FrmBudgetDoc
Imports BelsaVik.LocalSettings
Imports BelsaVik.Database
Imports BelsaVik.Database.DbExecute
Imports System.Data.OleDb

Partial Public Class FrmBudgetTransaction
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    '//TRANSFER
    '//BORROW

    ''' <summary>
    ''' Fills the pay fields from the bortype 1 borrowing whose number is in the row selected in
    ''' dgvLend, and then looks up both units. Any exception, including an empty result where
    ''' Rows(0) throws, is swallowed, so the fields keep the values from the previous call.
    ''' </summary>
    Private Sub Load_LendDetail()
        Try
            Dim tblLend As New DataTable
            Dim exc As New BelsaVik.Database.DbExecute

            ' The two subqueries look up the unitnamethai of the borrower and lender units,
            ' returned as uborrower and ulender, so one row carries both unit ids and their names.
            strSQL = "select br.* , (select unitnamethai from lib_acqunit where unitid=br.borrower) as uborrower"
            strSQL += " ,(select unitnamethai from lib_acqunit where unitid=br.lender) as ulender"
            strSQL += " from lib_acqborrowing br"
            ' The borrowing id is bound as the :borid parameter rather than concatenated into the
            ' SQL text, and only rows with bortype 1 can match.
            strSQL += " where br.bortype = 1 and br.borid = :borid"
            ' The ordering only matters if several rows share one borid, since only Rows(0) is
            ' read; desc applies to bortime alone.
            strSQL += " order by br.bordate,br.bortime desc"

            ' The id comes from the ColDOC2 cell of the current row; with no current row,
            ' CurrentRow is Nothing and the exception ends up in the empty Catch.
            tblLend = exc.GetRows(strSQL, New SQLParam(":borid", dgvLend.CurrentRow.Cells("ColDOC2").Value.ToString))

            '//ข้อมูลที่ใช้ router อจล3
            _payUnit = tblLend.Rows(0)("borrower").ToString
            ' The borrower is stored as the paying unit and the lender as the unit paid to, and
            ' _payName takes the lender's name.
            _payToUnit = tblLend.Rows(0)("lender").ToString
            _payName = tblLend.Rows(0)("ulender").ToString
            curBorID = tblLend.Rows(0)("borid").ToString  '// เก็บ id ของใบยืมปัจจุบัน

            '//ข้อมูลที่ใช้ router อจล1.3
            Dim tblUnit As New DataTable
            ' Each unit is queried on its own. If either query returns no row, Rows(0) throws. The
            ' fields already assigned in this call keep their new values, and the rest keep their
            ' old ones.
            tblUnit = objPolicy.QueryUnitByUnitID(_payUnit)
            _payCode = tblUnit.Rows(0)("unitcode").ToString
            _payBudget = tblUnit.Rows(0)("budgetid").ToString
            ' Both balance and balancetemp are stored as text through ToString.
            _pBalance = tblUnit.Rows(0)("balance").ToString
            _pBalancetemp = tblUnit.Rows(0)("balancetemp").ToString

            Dim tblUnit2 As New DataTable
            tblUnit2 = objPolicy.QueryUnitByUnitID(_payToUnit)
            _payToCode = tblUnit2.Rows(0)("unitcode").ToString
            _payToBudget = tblUnit2.Rows(0)("budgetid").ToString
            _ptBalance = tblUnit2.Rows(0)("balance").ToString
            _ptBalancetemp = tblUnit2.Rows(0)("balancetemp").ToString


        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvLend_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLend.SelectionChanged
        ' Load_LendDetail runs before the Nothing check below; with no current row it simply
        ' returns through its empty Catch.
        Load_LendDetail()
        If dgvLend.CurrentRow Is Nothing Then
            Return
        End If
        ' _BORID is the id that ToolStripButton3_Click passes to QueryBorrowDoc when printing.
        _BORID = dgvLend.CurrentRow.Cells("ColDOC2").Value.ToString
        _payAmount = dgvLend.CurrentRow.Cells("collendamount").Value.ToString
        ' For example, colpayflag "0" with ColTSTYPEID "8" first shows the pay button and then
        ' hides it. Flag "0" with any other type leaves it shown, and flag "1" hides it. Any other
        ' flag value leaves the visibility unchanged.
        If dgvLend.CurrentRow.Cells("colpayflag").Value.ToString = "0" Then
            tsbPay.Visible = True
            If dgvLend.CurrentRow.Cells("ColTSTYPEID").Value.ToString = "8" Then
                tsbPay.Visible = False 'ปิดการมองเห็นปุ่มจ่าย กรณีจ่ายหมดเกลี้ยง 
            Else

            End If
        ElseIf dgvLend.CurrentRow.Cells("colpayflag").Value.ToString = "1" Then
            '// กรณีปิดยอด  คขนล.
            tsbPay.Visible = False
        Else

        End If
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' Runs the same reload that Enter in txtSearch1 triggers, with True and the typed text as
        ' arguments.
        Load_Transfer(True, txtSearch1.Text)
    End Sub


    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' Mirrors btnSearch_Click for the borrowing grid, using the txtSearch2 text.
        Load_Lend(True, txtSearch2.Text)
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As System.EventArgs) Handles tsbSearch.Click
        ' Toggles the search panel on each click.
        If pnlSearch.Visible = True Then
            pnlSearch.Visible = False
        ElseIf pnlSearch.Visible = False Then
            pnlSearch.Visible = True
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Toggles the second search panel, in the same way tsbSearch_Click toggles pnlSearch.
        If pnlSearch2.Visible = True Then
            pnlSearch2.Visible = False
        ElseIf pnlSearch2.Visible = False Then
            pnlSearch2.Visible = True
        End If
    End Sub

    Private Sub txtSearch1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Keys other than Enter are ignored. The reset follows the call with no Try, so it
                ' runs only when Load_Transfer returns normally.
                Cursor = Cursors.WaitCursor
                Load_Transfer(True, txtSearch1.Text)
                Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtSearch2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Same Enter handling as txtSearch1_KeyDown, reloading the borrowing grid.
                Cursor = Cursors.WaitCursor
                Load_Lend(True, txtSearch2.Text)
                Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub dgvBudget_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBudget.CellClick
        ' Only clicks in the Colfile1 column act. The file name is read from the current row, not
        ' from e.RowIndex.
        If dgvBudget.Columns(e.ColumnIndex).Name = "Colfile1" Then
            Try
                Dim FLE1 = dgvBudget.CurrentRow.Cells("Colfiledoc1").Value.ToString
                ' An empty file name shows the failure message without opening the folder dialog.
                If FLE1 <> "" Then
                    '//download to local
                    Dim savePath As String = objPolicy.GetFilePath
                    ' For example, a file named a.pdf is fetched from
                    ' savePath/approve/transfer/a.pdf and saved as SelectedPath\a.pdf. Cancelling
                    ' the dialog does nothing.
                    Dim _link As String = "approve/transfer/" & FLE1
                    Dim _savefile As String = FLE1


                    If DlgBrowse.ShowDialog() = DialogResult.OK Then

                        Cursor = Cursors.WaitCursor
                        Dim lst As New List(Of BelsaVik.FileUploader.DownloadTarget)
                        Dim tgt As String = savePath & "/" & _link
                        lst.Add(New BelsaVik.FileUploader.DownloadTarget(savePath & "/" & _link, DlgBrowse.SelectedPath & "\" & _savefile))

                        Dim dl As New BelsaVik.FileUploader
                        ' The wait cursor is reset only in this completion handler, so it stays on
                        ' until the uploader raises DownloadFileCompleted. In the failure message,
                        ' each "|" in the returned text becomes a line break.
                        AddHandler dl.DownloadFileCompleted, Sub(success As Boolean, message As String)
                                                                 Cursor = Cursors.Default
                                                                 If Not success Then
                                                                     MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดไฟล์ vbCrLf{0}vbCrLf ได้", message.Replace("|", vbCrLf)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                                 Else
                                                                     MessageBox.Show(getMessage("ดาวน์โหลดเอกสารเสร็จสิ้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                                 End If
                                                             End Sub
                        ' Only exceptions raised before StartDownload returns reach the Catch
                        ' below; other outcomes arrive through the handler.
                        dl.StartDownload(lst.ToArray)
                    End If
                Else
                    MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดเอกสารได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดเอกสารได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try


        End If
    End Sub

    Private Sub dgvLend_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLend.CellClick
        ' Same flow as dgvBudget_CellClick, but the file name comes from Colfiledoc2 and the
        ' remote folder is approve/borrowing.
        If dgvLend.Columns(e.ColumnIndex).Name = "Colfile2" Then
            Try
                Dim FLE1 = dgvLend.CurrentRow.Cells("Colfiledoc2").Value.ToString
                If FLE1 <> "" Then
                    '//download to local
                    Dim savePath As String = objPolicy.GetFilePath
                    ' For example, b.pdf is fetched from savePath/approve/borrowing/b.pdf.
                    Dim _link As String = "approve/borrowing/" & FLE1
                    Dim _savefile As String = FLE1


                    If DlgBrowse.ShowDialog() = DialogResult.OK Then

                        Cursor = Cursors.WaitCursor
                        Dim lst As New List(Of BelsaVik.FileUploader.DownloadTarget)
                        Dim tgt As String = savePath & "/" & _link
                        lst.Add(New BelsaVik.FileUploader.DownloadTarget(savePath & "/" & _link, DlgBrowse.SelectedPath & "\" & _savefile))

                        Dim dl As New BelsaVik.FileUploader
                        AddHandler dl.DownloadFileCompleted, Sub(success As Boolean, message As String)
                                                                 Cursor = Cursors.Default
                                                                 If Not success Then
                                                                     MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดไฟล์ vbCrLf{0}vbCrLf ได้", message.Replace("|", vbCrLf)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                                 Else
                                                                     MessageBox.Show(getMessage("ดาวน์โหลดเอกสารเสร็จสิ้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                                 End If
                                                             End Sub
                        dl.StartDownload(lst.ToArray)
                    End If
                Else
                    MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดเอกสารได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดเอกสารได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Synchronous download, so the form waits until it ends. Credentials and the base path come
    ''' from row 0 of loadFtpPath. The file keeps its name borcode and goes to the root of c:\.
    ''' Any error shows a download failure message.
    ''' </summary>
    Private Sub dgvAPV_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAPV.CellClick
        If dgvAPV.Columns(e.ColumnIndex).Name = "Colborcode" Then
            Try
                ' The borcode is taken from the ColDOC2 cell of dgvAPV's current row, not from the
                ' clicked cell.
                Dim borcode = dgvAPV.CurrentRow.Cells("ColDOC2").Value.ToString

                Dim ftppath As New DataTable
                ftppath = objPolicy.loadFtpPath

                Dim request As New Net.WebClient
                request.Credentials = New Net.NetworkCredential(ftppath.Rows(0).Item("picusername").ToString, ftppath.Rows(0).Item("picpassword").ToString)
                ' For example, borcode X1 is fetched from the Full path plus /approve/lend/X1 and
                ' written to c:\X1, overwriting a file of that name.
                request.DownloadFile(ftppath.Rows(0).Item("Full").ToString + "/approve/lend/" + borcode, "c:\" + borcode)

                MessageBox.Show(getMessage("ดาวน์โหลดเอกสารเรียบร้อย") + vbCrLf + "c:\" & borcode)
            Catch ex As Exception
                MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดเอกสารได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    Private Sub dgvBudget_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvBudget.SelectionChanged
        Try
            ' TFDOCID is the id tsbPrint_Click prints. When there is no current row, the exception
            ' is swallowed and the previous TFDOCID stays.
            TFDOCID = dgvBudget.CurrentRow.Cells("ColDOC").Value.ToString
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' An empty grid returns before the confirmation. When SysCulture is "en" the "transfer-EN"
    ''' template is used, otherwise "transfer-TH". Errors show their message, and the cursor reset sits
    ''' after the Try, so it always runs once Yes is chosen.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrint.Click
        If dgvBudget.Rows.Count = 0 Then
            Return
        End If
        If MessageBox.Show(getMessage("ยืนยันการพิมพ์เอกสารการโอนงบประมาณใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            Try
                Dim tblDOC As New DataTable
                ' The culture check is an exact, case-sensitive string comparison.
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    tblDOC = objPolicy.QueryTransferDoc("transfer-EN", TFDOCID, 1)
                Else
                    tblDOC = objPolicy.QueryTransferDoc("transfer-TH", TFDOCID, 1)
                End If
                ' The dialog result is not acted on, so closing the document form has no further
                ' effect here.
                Dim frmdoc As New FrmBudgetDoc(FrmBudgetDoc.Doc.transfer, tblDOC)
                If frmdoc.ShowDialog() = DialogResult.OK Then

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        ' Mirrors tsbPrint_Click for borrowings. It checks dgvLend, uses the borrow-EN or
        ' borrow-TH template, and prints the _BORID set by dgvLend_SelectionChanged.
        If dgvLend.Rows.Count = 0 Then
            Return
        End If
        If MessageBox.Show(getMessage("ยืนยันการพิมพ์เอกสารการยืมงบประมาณใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            Try
                Dim tblDOC As New DataTable
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    tblDOC = objPolicy.QueryBorrowDoc("borrow-EN", _BORID, 1)
                Else
                    tblDOC = objPolicy.QueryBorrowDoc("borrow-TH", _BORID, 1)
                End If
                Dim frmdoc As New FrmBudgetDoc(FrmBudgetDoc.Doc.borrow, tblDOC)
                If frmdoc.ShowDialog() = DialogResult.OK Then

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            ' Sits outside the Try, so the cursor is reset even when building or showing the
            ' document fails.
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvBudget_CellMouseEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBudget.CellMouseEnter
        ' The column index is compared as text. The cursor becomes a hand only over the column at
        ' index 11 and returns to the default over every other column.
        If e.ColumnIndex.ToString = "11" Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvLend_CellMouseEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLend.CellMouseEnter
        ' Same cursor rule as dgvBudget_CellMouseEnter, applied to the borrowing grid.
        If e.ColumnIndex.ToString = "11" Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TransferToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferToolStripMenuItem.Click
        ' Starts a new transfer through New_Transfer; the borrowing menu item below calls
        ' New_Borrow instead.
        New_Transfer()
    End Sub

    Private Sub BorrowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrowToolStripMenuItem.Click
        New_Borrow()
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' Opens help modally in Transfer mode; tsbHelp2_Click opens it in Borrowing mode.
        Dim frm As New FrmHelp(FrmHelp.HelpMode.Transfer)
        frm.ShowDialog()
    End Sub
    Private Sub tsbHelp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp2.Click
        Dim frm As New FrmHelp(FrmHelp.HelpMode.Borrowing)
        frm.ShowDialog()
    End Sub
    '//เติมสีไฟ
    Private Sub createColorImage(ByVal _color As String, ByVal index As Integer, ByVal description As String)
        ' Draws a filled circle of the given HTML colour over the whole icon size of imgIcon, and
        ' adds a tree node that shows it with the given description.
        Dim img As New Bitmap(imgIcon.ImageSize.Width, imgIcon.ImageSize.Height)

        Using g As Graphics = Graphics.FromImage(img)
            ' ColorTranslator.FromHtml accepts forms such as "#RRGGBB" or a known colour name and
            ' throws on text it cannot parse.
            g.FillEllipse(New SolidBrush(ColorTranslator.FromHtml(_color)), 0, 0, img.Width, img.Height)

            ' An index below Count replaces that image. Any other index appends the bitmap, which
            ' then takes the next free position (Count) rather than the given index.
            If index < imgIcon.Images.Count Then
                imgIcon.Images(index) = img
            Else
                imgIcon.Images.Add(img)
            End If

            g.Dispose()
        End Using

        ' The same index is used for the normal and selected image, so the icon does not change
        ' when the node is selected.
        Dim trvNodeLB As New TreeNode(description, index, index)

        trvNote.Nodes.Add(trvNodeLB)
    End Sub

    Private Sub dgvBudget_Click(sender As System.Object, e As System.EventArgs) Handles dgvBudget.Click
        ' Every row is cleared first, so the current row's value is False when it is tested. The
        ' toggle therefore sets it True, leaving exactly one checked row.
        If dgvBudget.RowCount > 0 Then
            For i = 0 To dgvBudget.RowCount - 1
                dgvBudget.Rows(i).Cells("ColTcheck").Value = False
            Next

            If dgvBudget.CurrentRow.Cells("ColTcheck").Value Then
                dgvBudget.CurrentRow.Cells("ColTcheck").Value = False
            Else
                dgvBudget.CurrentRow.Cells("ColTcheck").Value = True
            End If

        End If
    End Sub

    Private Sub dgvLend_Click(sender As System.Object, e As System.EventArgs) Handles dgvLend.Click
        ' Same single-check rule as dgvBudget_Click, using the ColBcheck column of the borrowing
        ' grid.
        If dgvLend.RowCount > 0 Then
            For i = 0 To dgvLend.RowCount - 1
                dgvLend.Rows(i).Cells("ColBcheck").Value = False
            Next

            If dgvLend.CurrentRow.Cells("ColBcheck").Value Then
                dgvLend.CurrentRow.Cells("ColBcheck").Value = False
            Else
                dgvLend.CurrentRow.Cells("ColBcheck").Value = True
            End If

        End If
    End Sub

End Class
