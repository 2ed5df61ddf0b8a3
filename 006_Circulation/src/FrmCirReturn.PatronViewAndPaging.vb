' Loads one patron's profile into the profile panel, keeps grid numbering and selection in step,
' drives paging of the history view, and pays outstanding fines. ShowUscViewPatron runs a single
' joined query and writes into the text boxes of the profile panel, so that panel must be assigned
' first; clear releases it. The paging handlers only move pageNo and hand it to ShowhistoryPage.
' btnNormalPay_Click checks opening hours, gathers fine ids and amounts from dgvPatronpay, may
' charge the patron's deposit through objPatron and objUcPatron, and pays every fine under one
' invoice number before refreshing and printing.
Option Strict Off
Option Explicit On

Imports BelsaVik
Imports BelsaVik.USMARC
Imports BelsaVik.USMARC.Biblio
Imports system.math
Imports BelsaVik.BarcodeValidate
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Biblio
Imports BelsaVik.Shelf

Partial Public Class FrmCirReturn
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    Friend WithEvents mnuReplayreceipt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkpaycheckall As System.Windows.Forms.CheckBox
    Friend WithEvents dgvPatronpay As System.Windows.Forms.DataGridView
    Friend WithEvents cboPaymenttype As System.Windows.Forms.ComboBox
    Friend WithEvents txtrefdoc As BelsaVik.WaterMarkTextBox
    ''' <summary>
    ''' The right-click handler compares this column with ColReplayreturnfineremaining to decide
    ''' whether a receipt can be replayed.
    ''' </summary>
    Friend WithEvents ColReplayreturnItemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnfineremaining As System.Windows.Forms.DataGridViewTextBoxColumn

    Const FormID As Integer = 12

#Region "User Control"
    ''' <summary>
    ''' The payment code uses both of these to re-read and display the patron's deposit balance.
    ''' </summary>
    Dim objUcPatron As UscPatron
    Dim objPatron As CirPatron
    Dim rPatronid As String
    ''' <summary>
    ''' Passed to CirUtil.Lastaction when a payment attempt ends.
    ''' </summary>
    Dim Patronid As String
    Dim pageCount As Integer
    ''' <summary>
    ''' Zero-based page index: the first page is 0 and the last is pageCount - 1.
    ''' </summary>
    Dim pageNo As Integer
    Dim pageRow As Integer
    Dim rowCount As Integer
    Dim dtHistory As DataTable
    ''' <summary>
    ''' ShowUscViewPatron writes into this panel's text boxes, so it must be assigned before that
    ''' call; clear sets it back to Nothing.
    ''' </summary>
    Private profile As UscViewPatron

    Public Sub ShowUscViewPatron(ByVal patronid As String)
        Dim sql As String = ""

        Try

            ' The select list is built in pieces so that only the name, type, location and status
            ' columns change with the UI language.
            sql = " select lib_ptuser.barcode ,lib_ptuser.currentdeposit, "
            sql &= "  lib_ptuser.priority ,lib_ptuser.locked, lib_ptuser.pttypeid, "
            ' For English the English columns come first and nvl falls back to Thai, so a member
            ' with no English first name still shows the Thai one.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                sql &= "  nvl(lib_prefix.prefixabbnameeng,lib_prefix.prefixabbnamethai) ||' ' || nvl(lib_ptmember.fnameeng,lib_ptmember.fnamethai) || ' '||nvl( lib_ptmember.lnameeng,lib_ptmember.lnamethai) as patronname,"
                sql &= "  lib_pttype.pttypenameeng  as pttype ,"
                sql &= "  lib_location.locationnameeng as locationname,"
                sql &= "  lib_ptuserstatus.statusengname   as userstatus, "
            Else
                ' The Thai branch joins prefix and first name with no space between them, while
                ' the English branch puts a space after the prefix.
                sql &= "  nvl(lib_prefix.prefixabbnamethai,lib_prefix.prefixabbnameeng) || nvl(lib_ptmember.fnamethai,lib_ptmember.fnameeng) || ' '  " & _
                " || nvl(lib_ptmember.lnamethai,lib_ptmember.lnameeng) as patronname,"
                sql &= "  lib_pttype.pttypenamethai as pttype ,"
                sql &= "  lib_location.locationnamethai as locationname, "
                sql &= "  lib_ptuserstatus.statusthainame  as userstatus, "
            End If
            sql &= "  lib_ptuser.usermark,    lib_ptuser.officermark,"
            sql &= "  lib_ptuser.startdate,    lib_ptuser.expiredate,"
            sql &= "  lib_ptuser.userstatus,     lib_ptuser.locationid,"
            sql &= "  lib_ptuser.username,     lib_ptuser.password,"
            sql &= "  lib_ptmember.contactaddress,    lib_ptmember.contactprovid,    lib_ptmember.contactpostcode,"
            sql &= "  lib_ptmember.email ,    lib_ptmember.mobile,    lib_ptmember.prefixid "

            sql &= " from lib_ptuser join lib_ptmember on lib_ptuser.memberid     = lib_ptmember.memberid"
            sql &= "    left join lib_pttype on lib_ptuser.pttypeid     = lib_pttype.pttypeid"
            sql &= "    left join lib_location on lib_ptuser.locationid = lib_location.locationid "
            sql &= "    left join lib_ptuserstatus on  lib_ptuser.userstatus   = lib_ptuserstatus.statusid"
            sql &= "    left join lib_prefix  on lib_ptmember.prefixid = lib_prefix.prefixid"
            ' The patron id is bound as a parameter. The test on lib_pttype.pttypestatus drops any
            ' row without an active patron type, even though that table is left-joined.
            sql &= " where lib_ptuser.userid = :userid "
            sql &= "   and lib_pttype.pttypestatus = '1'"
            Dim tbl As DataTable

            With New DbExecute
                ' Bound as Varchar2 with size 100.
                tbl = .GetRows(sql, New SQLParam(":userid", patronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                If .GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf tbl.Rows.Count = 0 Then
                    MessageBox.Show(getMessage("ไม่พบข้อมูลสมาชิกที่ระบุ"))
                    Exit Sub
                ElseIf tbl.Rows.Count > 0 Then
                    ' Only the first row is used if the query returns more than one.
                    With tbl.Rows(0)
                        profile.txtPatronCode.Text = .Item("barcode").ToString
                        ' Priority codes 0, 1 and 2 show as High, Medium and Low; any other value,
                        ' including empty, clears the box.
                        Select Case .Item("Priority").ToString()
                            Case "0"
                                profile.txtPriority.Text = (("High"))
                            Case "1"
                                profile.txtPriority.Text = (("Medium"))
                            Case "2"
                                profile.txtPriority.Text = (("Low"))
                            Case Else
                                profile.txtPriority.Text = ""
                        End Select
                        profile.txtName.Text = .Item("patronname").ToString()
                        profile.txtemail.Text = .Item("EMAIL").ToString()
                        profile.txtTel.Text = .Item("MOBILE").ToString()
                        profile.txtPTType.Text = .Item("pttype").ToString()

                        If Not IsNothing(.Item("USERMARK").ToString()) Then
                            profile.txtUserMark.Text = .Item("USERMARK").ToString()
                        End If
                        ' The expiry date is rewritten only when the column has a value. Otherwise
                        ' the box keeps whatever it showed before, such as the previous patron's
                        ' date.
                        If .Item("EXPIREDATE").ToString() <> "" Then
                            ' The converted date is printed as day, short month name and
                            ' four-digit year in the current UI culture.
                            profile.txtExpiredate.Text = CDate(DateTime.to_ShortDate(.Item("EXPIREDATE").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        End If
                        profile.txtStatus.Text = .Item("USERSTATUS").ToString()
                        profile.txtLocation.Text = .Item("Locationname").ToString()
                        profile.txtaddr.Text = .Item("CONTACTADDRESS").ToString()
                        profile.txtUsername.Text = .Item("USERNAME").ToString()
                    End With
                    ' A locked value of "0" selects the first message; any other value, empty
                    ' included, selects the second.
                    If tbl.Rows(0)("locked").ToString = "0" Then
                        profile.txtLockstatus.Text = getMessage("ล็อก")
                    Else
                        profile.txtLockstatus.Text = getMessage("ไม่ล็อก")
                    End If
                End If
            End With
        Catch ex As Exception

            ' Any exception, including one from a profile that is Nothing, is shown as code
            ' 03.12.2.2.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After this, ShowUscViewPatron fails into its Catch until profile is assigned again.
    ''' </summary>
    Public Sub clear()
        profile = Nothing

    End Sub

#End Region
#Region "replayreturn"
    ''' <summary>
    ''' Makes a mouse press, right-click included, select the clicked cell, so CurrentRow is that
    ''' row when the receipt menu state is worked out.
    ''' </summary>
    Private Sub dgvReplayReturn_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvReplayReturn.CellMouseDown
        ' Presses on row or column headers carry index -1 and are ignored.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then
            Exit Sub
        End If

        Try
            Dim dgv As DataGridView = TryCast(sender, DataGridView)
            Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
            ' Selection is reset only when the cell is not already selected, so an existing
            ' selection on it is kept.
            If Not cell.Selected Then
                cell.DataGridView.ClearSelection()
                cell.DataGridView.CurrentCell = cell
                cell.Selected = True
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Try
            ' The replay-receipt item is enabled only when part of the fine has been paid. For
            ' example, fine 50 with 20 remaining enables it, and 50 with 50 remaining disables it.
            ' A non-numeric or empty cell throws in CDbl, and the empty Catch leaves the menu as
            ' it was.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                mnuReplayreceipt.Enabled = CDbl(dgvReplayReturn.CurrentRow.Cells("ColReplayreturnfineremaining").Value) < CDbl(dgvReplayReturn.CurrentRow.Cells("ColReplayreturnItemfine").Value)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "History"
    ''' <summary>
    ''' เลือกรายการจ่ายค่าปรับทั้งหมด
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkpaycheckall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpaycheckall.Click
        ' Click is raised after the box has toggled, so Checked already holds the new state to
        ' copy to every row.
        Dim checkStatus As Boolean = chkpaycheckall.Checked

        ' Ends any cell edit in progress so the value being typed is committed before the loop
        ' reads and overwrites the cells.
        dgvPatronpay.EndEdit()
        For Each row As DataGridViewRow In dgvPatronpay.Rows
            ' Only rows that differ are written, so rows already in the target state are left
            ' alone.
            If CBool(row.Cells("ColPatronpayCheck").Value) <> checkStatus Then
                row.Cells("ColPatronpayCheck").Value = checkStatus
            End If
        Next

        dgvPatronpay.Update()
    End Sub
#End Region
    Private Sub dgvPatronpay_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatronpay.CellContentClick
        ' Commits a check-box click at once. Otherwise the new value stays in the editing control,
        ' and chkpaycheckall or the payment loop would read the old value.
        dgvPatronpay.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' One handler numbers the rows of every listed grid.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBorrow.RowPrePaint, _
       dgvSoftBlock.RowPrePaint, dgvHardBlock.RowPrePaint, dgvReplayReturn.RowPrePaint, dgvReturnAll.RowPrePaint, dgvPatronpay.RowPrePaint, _
       dgvBibHold.RowPrePaint, _
       dgvItemHold.RowPrePaint, dgvLost.RowPrePaint, dgvReturnFine.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Column index 1 holds a 1-based running number: row index 4 shows 5. The value is written
        ' only when it differs, so each repaint does not write the cell again.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged

        ' Tabs are matched by name; only the history tab triggers a reload, through Show_Replay.
        Dim selectTabName As String = Me.TabControl2.TabPages(Me.TabControl2.SelectedIndex).Name

        Select Case selectTabName
            Case Me.tpHistory.Name
                Show_Replay()
        End Select

    End Sub

    Private Sub cboRowPerPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        ' A new rows-per-page value changes how many pages there are, so paging restarts at the
        ' first page.
        pageNo = 0
        ShowhistoryPage(pageNo)
    End Sub

    Private Sub btnFirstPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        ShowhistoryPage(pageNo)
    End Sub

    Private Sub btnPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrv.Click
        ' Previous and next move pageNo by one and pass it on without bounding it here.
        pageNo -= 1
        ShowhistoryPage(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        ShowhistoryPage(pageNo)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        ' Because pageNo is zero-based, a pageCount of 5 gives page index 4.
        pageNo = pageCount - 1
        ShowhistoryPage(pageNo)
    End Sub

    Private Sub btnNormalPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormalPay.Click
        ' CirUtil.TimeServer runs before the opening-hour check reads CirMod.Totime.
        CirUtil.TimeServer()
        Dim sl As New List(Of String)
        Try
            ' Gets the opening policy for the configured location and CirMod.dayofweek; a closed
            ' day stops the payment before anything is read from the grid.
            Dim opthour As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(BelsaVik.Library.LibConfig.LocationID, CirMod.dayofweek)

            If opthour.ISOpen = LocationPolicy.eOpenday.close Then
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Times equal to TimeOpen or TimeClose are accepted. For opening 08:00–16:00, 16:00
            ' passes and 16:01 is rejected.
            If opthour.TimeOpen > CirMod.Totime Or CirMod.Totime > opthour.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", DateTime.to_LongTime(opthour.TimeOpen), DateTime.to_LongTime(opthour.TimeClose)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Maps each fine id to its amount text. Dictionary.Add throws on a repeated id, and
            ' that lands in the outer Catch as code 03.12.9.1.
            Dim dic As New Dictionary(Of String, String)
            ' Item mode takes only the ticked rows and still requires a non-zero amount, even
            ' though each fine is later paid in full.
            If rbtItemPay.Checked = True Then
                dgvPatronpay.EndEdit()
                For Each row As DataGridViewRow In dgvPatronpay.Rows
                    If CBool(row.Cells("ColPatronpayCheck").Value) = True Then
                        dic.Add(row.Cells("ColPatronpayFinID").Value.ToString, row.Cells("ColPatronpayItemfine").Value.ToString)
                    End If
                Next
                If dic.Count = 0 Then
                    MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    btnNormalPay.Enabled = True
                    Exit Sub
                ElseIf txtamountpay.Text = "" OrElse CDbl(txtamountpay.Text) = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    btnNormalPay.Enabled = True
                    txtamountpay.Select()
                    Exit Sub
                End If

            Else
                ' Otherwise every row is taken. The amount entered may not exceed txtrfine: with
                ' txtrfine 120, an amount of 150 is rejected and 120 is accepted.
                For Each row As DataGridViewRow In dgvPatronpay.Rows
                    dic.Add(row.Cells("ColPatronpayFinID").Value.ToString, row.Cells("ColPatronpayItemfine").Value.ToString)
                Next
                If txtamountpay.Text = "" OrElse CDbl(txtamountpay.Text) = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtamountpay.Focus()
                    txtamountpay.Select()
                    btnNormalPay.Enabled = True
                    Exit Sub
                ElseIf CDbl(txtrfine.Text) < CDbl(txtamountpay.Text) Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    btnNormalPay.Enabled = True
                    txtamountpay.Select()
                    Exit Sub
                End If
            End If


            ' The deposit is checked only when partial deposit is allowed and payment type "2" is
            ' chosen. Yes opens the top-up and reloads the balance, and No cancels the payment, as
            ' does a balance still too low after the top-up.
            If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then
                If objPatron.CurrentDeposit < CDbl(txtamountpay.Text.Trim) Then
                    If MessageBox.Show(getMessage("เงินประกันคงเหลือไม่เพียงพอ ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' After the top-up the balance is read again and shown, and the payment
                        ' goes on only if it now covers the amount.
                        CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                        objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                        objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                        If objPatron.CurrentDeposit < CDbl(txtamountpay.Text.Trim) Then
                            MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            End If
            Dim msg As String = ""
            ' The confirmation text names the deposit when the payment will be taken from it.
            If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then
                msg = getMessage("คุณต้องการจ่ายค่าปรับโดยตัดเงินประกัน ใช่หรือไม่?")
            Else
                msg = getMessage("คุณต้องการจ่ายค่าปรับ ใช่หรือไม่?")
            End If

            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim invoiceno As String = ""
                Dim res As Boolean = False

                ' One invoice number covers every fine paid by this click; if it cannot be made,
                ' nothing is paid.
                If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, invoiceno) Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    Exit Sub
                Else
                    res = True
                End If
                ' Item mode pays each selected fine its full amount from the grid, whatever was
                ' typed in txtamountpay.
                If rbtItemPay.Checked Then
                    For Each pair As KeyValuePair(Of String, String) In dic
                        Dim objfine As Fine = New Fine(CInt(pair.Key))
                        res = objfine.Pay(invoiceno, Fine.eTransactype.Pay, CDbl(pair.Value), cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                        ' When paying from the deposit, the balance is re-read after each fine so
                        ' the label follows every deduction.
                        If res = True AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                        End If
                        If res = True Then
                            sl.Add(pair.Key)
                        End If
                    Next
                Else
                    ' The amount entered is spread over the fines in the order the dictionary
                    ' yields them. With 70 entered and fines of 30 then 50, the first is paid 30
                    ' (40 left) and the second is paid the remaining 40.
                    Dim payrfine As Double = CDbl(txtamountpay.Text)
                    Dim fineval As Double = 0.0

                    For Each pair As KeyValuePair(Of String, String) In dic
                        fineval = CDbl(pair.Value)
                        If payrfine >= fineval Then
                            Dim objfine As Fine = New Fine(CInt(pair.Key))
                            res = objfine.Pay(invoiceno, Fine.eTransactype.Pay, fineval, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                            If res = True AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then
                                objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            End If
                            If res = True Then
                                payrfine -= fineval
                            End If
                        ElseIf payrfine < fineval And payrfine > 0.0 Then
                            Dim objfine As Fine = New Fine(CInt(pair.Key))
                            res = objfine.Pay(invoiceno, Fine.eTransactype.Pay, payrfine, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                            If res = True AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then
                                objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            End If
                            If res = True Then
                                payrfine = 0.0
                                ' The reference document is cleared after a successful part
                                ' payment.
                                txtrefdoc.Text = ""
                            End If
                        ElseIf payrfine = 0.0 Then
                        End If
                        ' sl collects the ids counted as paid; its size decides whether the screen
                        ' refreshes and a receipt prints.
                        If res Then
                            sl.Add(pair.Key)
                        End If
                    Next
                End If


                If sl.Count > 0 Then
                    Me.DisplayCirInfo()
                    txtrefdoc.Text = ""
                    Dim printstatus As Boolean
                    ' A receipt is printed for the shared invoice unless the print setting is
                    ' noprint.
                    If CirMod.printInvoicetype <> CirMod.ePrinttype.noprint Then
                        printstatus = CirUtil.PrintReceipt(invoiceno)
                    End If
                    Dim Diff As Integer
                    ' Diff counts fines sent for payment that are not in sl. For example, 3
                    ' selected and 2 paid reports 1 failure.
                    Diff = dic.Keys.Count - sl.Count
                    If Diff > 0 Then
                        MessageBox.Show(getMessage("จ่ายค่าปรับไม่สำเร็จ {0} รายการ", Diff))
                    End If

                    CirMod.CirFormRefresh(Me)

                End If
            End If

            ' Also runs when the user answers No to the confirmation, because it sits outside that
            ' branch.
            CirUtil.Lastaction(Me.Patronid, CirUtil.Ciraction.PayRFine)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The Exit Sub paths inside the Try leave before this line, which is why several of them
        ' re-enable the button themselves.
        btnNormalPay.Enabled = True
    End Sub

End Class
