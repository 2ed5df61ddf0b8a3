' Records returns of items left in a book drop. Staff pick a return date and scan barcodes, and
' each scanned item with an open checkout is checked in as of that date and added as a row to the
' returns grid. The date picker controls whether barcodes can be entered. Before each check-in the
' key handler copies the chosen date into the shared Todate, Totime, dateserver and dayofweek. The
' grid is the only list of this session's returns: the fine total is summed from it, and printing
' turns its rows into a report table and then clears them.
Imports BelsaVik

Public Class FrmCirBookdrop
    Inherits _inheritForm

    Const FormID = 21

    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Overridden with an empty body, so a Refresh call on this form does nothing.
    ''' </summary>
    Public Overrides Sub Refresh()
    End Sub

    Private Sub FrmCirBookdrop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtpDateReturn.Select()

        lockcontrolItem()

        TimeServer()
        ' After calling TimeServer, the return date defaults to one day before dateserver.
        Me.dtpDateReturn.Value = dateserver.AddDays(-1)

    End Sub

    Private Sub lockcontrolItem()
        Me.dtpDateReturn.Enabled = True
    End Sub

    Private Sub dtpDateReturn_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateReturn.CloseUp
        TimeServer()
        ' A return date later than dateserver is rejected: the picker is reset to dateserver and
        ' barcode entry is disabled until an acceptable date is chosen.
        If dateserver < Me.dtpDateReturn.Value Then
            MessageBox.Show(getMessage("โปรดตรวจสอบวันที่ใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpDateReturn.Value = dateserver
            Me.txtBarcode.Enabled = False
        Else
            txtBarcode.Enabled = True
            txtBarcode.Select()
        End If

    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        Dim sSQL As String = ""
        Dim itemid As String = ""
        Dim intRow As Integer = 0
        Dim dblfine As Double = 0

        If txtBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                ' The date goes out as an eight-digit year-month-day string and the time as a
                ' six-digit hour-minute-second string. Overwriting dateserver here means the print
                ' date in printReport later shows the chosen return date.
                Todate = dtpDateReturn.Value.ToString("yyyyMMdd")
                Totime = dtpDateReturn.Value.ToString("HHmmss")
                dateserver = dtpDateReturn.Value
                dayofweek = dtpDateReturn.Value.DayOfWeek
                itemid = CirItem.GetItemID(txtBarcode.Text)
                If itemid = "" Then
                    MessageBox.Show(getMessage("ไม่พบทรัพยากรที่ระบุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ClearData()
                    txtBarcode.Text = ""
                    txtBarcode.Select()
                    Exit Sub
                End If
                Dim item As New CirItem(itemid, True)
                Dim cir As New Circulation(True)
                Dim cirid As String
                cirid = cir.getCurrentCheckoutCirid(item)
                ' An item with no current checkout is dropped silently: only the barcode box is
                ' cleared, and no row is added.
                If cirid = "" Then
                    txtBarcode.Text = ""
                    Exit Sub
                End If
                If item.CheckInAlert <> "" Then
                    MessageBox.Show(item.CheckInAlert)
                End If
                Dim Retmess As Boolean
                ' The check-in is stamped with the picked return date and time, not the current
                ' clock.
                Retmess = cir.CheckIn(cirid, "2", Todate, Totime)
                If Retmess = True Then
                    Dim o As CirMod.sCheckout = Circulation.readCirData(cirid, True)
                    If o.userid = "" Then Exit Sub
                    Dim userid As String = o.userid

                    Dim member As New CirPatron(userid, True)

                    ' The argument order must match the grid's column order. Column 1 gets an
                    ' empty string, which RowPrePaint replaces with the row number. Both dates
                    ' pass through to_ShortDate and CDate and are then formatted as day, short
                    ' month and year in the UI culture.
                    dgvReturnAll.Rows.Add(False, "", item.itemid, item.Barcode, item.Callno, item.title, _
                                          item.itemclassName, _
                                          CDate(Dates.DateTime.to_ShortDate(o.Checkoutdate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                          CDate(Dates.DateTime.to_ShortDate(o.Duedate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                          o.Itemfine.ToString("N2"), _
                                          member.PatronCode, member.Patronname, "", o.CirID, o.finid)

                End If
                txtBarcode.Text = ""
                txtBarcode.Select()

            End If
        End If

        ' The total is rebuilt from every grid row on each key press, not only on Enter. The fine
        ' cells hold "N2" strings that CDbl parses back, so rows of "5.00" and "12.50" give 17.50.
        For Each row As DataGridViewRow In dgvReturnAll.Rows
            dblfine += CDbl(row.Cells("colitemfine").Value.ToString)
        Next
        lbltotalFine.Text = dblfine.ToString("N2")
    End Sub

    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbprint.Click
        If dgvReturnAll.RowCount = 0 Then
            MessageBox.Show(getMessage("ยังไม่มีรายการคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            ' printReport only returns True, unless it throws, so a confirmed print always clears
            ' the grid afterward.
            If MessageBox.Show(getMessage("คุณต้องการพิมพ์รายงาน ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim r As Boolean = printReport()
                If r = True Then
                    ClearData()
                    txtBarcode.Select()

                End If

            End If
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbclear.Click
        If MessageBox.Show(getMessage("คุณต้องการเคลียร์หน้าจอ ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ClearData()
            txtBarcode.Select()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show(getMessage("คุณต้องการปิดหน้านี้ ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid into a report table by column name, one row per returned item. Every row
    ''' shares the same print date and officer name. The table is then shown in FrmCirDoc under the
    ''' "BOOKDROP" key.
    ''' </summary>
    Function printReport() As Boolean
        printReport = False

        Dim tableRpt As DataTable = New DataTable()
        tableRpt.Columns.Add("no", GetType(System.String))
        tableRpt.Columns.Add("patroncode", GetType(System.String))
        tableRpt.Columns.Add("patronname", GetType(System.String))
        tableRpt.Columns.Add("barcode", GetType(System.String))
        tableRpt.Columns.Add("callno", GetType(System.String))
        tableRpt.Columns.Add("title", GetType(System.String))
        tableRpt.Columns.Add("duedate", GetType(System.String))
        tableRpt.Columns.Add("printdate", GetType(System.String))
        tableRpt.Columns.Add("officername", GetType(System.String))

        Dim strOfficerName As String = CirUtil.GetOfficerName(UserOfficer)
        Dim strPrintdate As String = dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)

        For i As Integer = 0 To dgvReturnAll.Rows.Count - 1

            Dim rowRpt As DataRow = tableRpt.NewRow
            rowRpt("no") = (i + 1)
            rowRpt("patroncode") = dgvReturnAll.Rows(i).Cells("colpatroncode").Value.ToString
            rowRpt("patronname") = dgvReturnAll.Rows(i).Cells("colpatronname").Value.ToString
            rowRpt("barcode") = dgvReturnAll.Rows(i).Cells("colbarcode").Value.ToString
            rowRpt("callno") = dgvReturnAll.Rows(i).Cells("colCallno").Value.ToString
            rowRpt("title") = dgvReturnAll.Rows(i).Cells("coltitle").Value.ToString
            rowRpt("duedate") = dgvReturnAll.Rows(i).Cells("colduedate").Value.ToString
            rowRpt("printdate") = strPrintdate
            rowRpt("officername") = strOfficerName
            tableRpt.Rows.Add(rowRpt)
        Next

        Dim frm As New FrmCirDoc("BOOKDROP", tableRpt, Nothing)
        frm.Show()
        Return True
    End Function

    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvReturnAll.RowPrePaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Numbers rows from 1 on each paint. The Equals check writes only when the value differs,
        ' so an already numbered row is not rewritten on every repaint.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub ClearMember()

        lbltotalFine.Text = "0.00"
    End Sub

    Private Sub ClearBook()

        txtBarcode.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the grid, resets the fine label to 0.00 and blanks the barcode box.
    ''' </summary>
    Private Sub ClearData()
        dgvReturnAll.Rows.Clear()
        ClearMember()
        ClearBook()
    End Sub

    Private Sub btnLockdtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockdtp.Click
        ' Toggles whether the return date can be changed and swaps the button icon to match.
        If Me.dtpDateReturn.Enabled = True Then
            Me.dtpDateReturn.Enabled = False
            Me.btnLockdtp.Image = My.Resources.Resources.Unlock16
        Else
            Me.dtpDateReturn.Enabled = True
            Me.btnLockdtp.Image = My.Resources.Resources.Lock16
        End If
    End Sub
End Class
