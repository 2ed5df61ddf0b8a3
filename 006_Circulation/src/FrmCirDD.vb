''' <summary>
''' Takes Document Delivery requests for one patron at a time: a patron is loaded from a typed code,
''' a search, or the id left in CirMod.LinkPatronID, and each scanned barcode becomes a delivery
''' request once item status, lock, hard block, policy, quota, delivery location and send time have
''' been checked. PreparePatron is the main entry point: it first wipes the form through
''' btnClear_Click, then builds objPatron, runs the patron-level checks, and fills the pending grid
''' (Load_DD) and the history grid (Load_DDHistory). objPatron must be loaded before Load_DD runs or
''' a barcode can be turned into a request. History is paged in memory: Load_DDHistory,
''' ShowHistoryPage and the paging controls share dtHistory, rowCount, pageNo, pageRow and
''' pageCount.
''' </summary>
Public Class FrmCirDD
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Appears only in the error code shown by the barcode handler's Catch, which formats it as
    ''' "03.32..1".
    ''' </summary>
    Private Const FormID As Integer = 32
    Private objUcPatron As UscPatron
    Private objPatron As CirPatron
    Private rPatronid As String
    ''' <summary>
    ''' Id of the patron now on screen; empty means no patron. Refresh clears the form when this is
    ''' set but CirMod.LinkPatronID has been emptied.
    ''' </summary>
    Private Patronid As String
    Private dtDDList As New DataTable
    Private objDD As New DDRequest
    Private dtHistory As DataTable
    ''' <summary>
    ''' Paging state for the history grid: pageRow is rows per page taken from cboRowPerPage,
    ''' pageCount is derived from rowCount (the history row count), and pageNo is zero-based.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer

    ''' <summary>
    ''' Target of the BeginInvoke in Refresh, so the close runs after Refresh has returned rather
    ''' than in the middle of it.
    ''' </summary>
    Public Sub unloadMe()
        Me.Close()
    End Sub

    Private Sub txtpatroncode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatroncode.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub

    ''' <summary>
    ''' Either of the two privilege flags is enough; without both, the form warns and schedules its
    ''' own close.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not (BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") OrElse BelsaVik.Member.UserPrivilege.Permission("BORPRIVFLAG")) Then
            MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิทำรายการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' BeginInvoke defers the close until the message loop runs; Refresh stops here.
            Me.BeginInvoke(New MethodInvoker(AddressOf unloadMe))
            Exit Sub
        End If
        ' The patron panel is rebuilt on every Refresh. ClearData writes into objUcPatron, so this
        ' must happen before btnClear or PreparePatron can run.
        gbxPatron.Controls.Clear()
        objUcPatron = New UscPatron
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()

        ' The comparison is case-insensitive through UCase; "No" or "false" also drop the
        ' carried-over patron, so the form opens empty.
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then
            CirMod.LinkPatronID = ""
        End If
        ' Three cases: a linked patron is loaded; no link but a patron still on screen clears the
        ' form; otherwise focus goes to the code box.
        If CirMod.LinkPatronID <> "" Then
            Patronid = CirMod.LinkPatronID
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)

            Dim ret As Boolean = True
            ret = PreparePatron(Patronid)
            If ret = True Then
            End If
        ElseIf CirMod.LinkPatronID = "" And Patronid <> "" Then
            btnClear.PerformClick()
        Else
            Me.txtPatroncode.Select()
        End If
    End Sub

    Private Sub FrmCirDD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub FrmCirDD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close reports OK to the caller, whatever closed the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Shared by both grids. Cell 1 holds the 1-based row number, so row index 0 shows 1. The value
    ''' is written only when it differs, so painting does not keep resetting it. The history grid is
    ''' rebuilt per page, so its numbering restarts at 1 on each page.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvDDList.RowPrePaint, dgvHistory.RowPrePaint
        Dim grid As DataGridView = CType(sender, DataGridView)
        If Not Equals(grid.Rows(e.RowIndex).Cells(1).Value, (e.RowIndex + 1)) Then grid.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
    End Sub

    Private Sub btnPatronOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronOk.Click
        If txtPatroncode.Text <> "" Then
            ' The trimmed code is turned into an id. An unknown code gives an empty id, and
            ' PreparePatron reports that as not found.
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
            PreparePatron(Patronid)
        End If
    End Sub

    Private Sub txtPatroncode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown
        If txtPatroncode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
                PreparePatron(Patronid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs a chain of checks in a fixed order: service hours, item lookup, item status, patron
    ''' present, patron lock, hard block, policy, quota, delivery location, fee, send time, then
    ''' save. A failed check resets the barcode box and leaves with Exit Sub.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                If CirUtil.InTimeBorrow = False Then
                    txtBarcode.Select()
                    MessageBox.Show(Me.getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                    Exit Sub
                End If

                Dim itemid As String = CirItem.GetItemID(txtBarcode.Text)
                ' An unknown barcode gives an empty id. The handler stops without a message and
                ' leaves the text in place.
                If itemid = "" Then
                    Exit Sub
                End If
                Dim objItem As New CirItem(itemid, True)
                ' Only item status "1" is accepted. Any other status is named in the refusal
                ' message.
                If objItem.itemstatusID <> "1" Then
                    MessageBox.Show(Me.getMessage("ทรัพยากรอยู่ในสถานะ {0} " & vbCrLf & "ไม่อนุญาตให้ขอยืม Document Delivery", CirItem.GetItemStatusName(objItem.itemstatusID)))
                    txtBarcode.Text = ""
                    txtBarcode.Select()
                    Exit Sub
                End If

                ' The patron is checked after the item checks, so an unknown or unavailable item
                ' is refused before the staff member is asked for a patron.
                If objPatron Is Nothing Then
                    MessageBox.Show(Me.getMessage("กรุณาระบุรหัสสมาชิก"))
                    txtPatroncode.Select()
                    txtBarcode.Text = ""
                    Exit Sub
                End If
                ' PreparePatron only warns about a lock and still loads the patron. This check is
                ' what keeps a locked patron from placing requests.
                If objPatron.ISLocked <> "" Then
                    MessageBox.Show(Me.getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"))
                    lblres.Text = "สาเหตุการล็อก: " & objPatron.ISLocked
                    txtBarcode.Text = ""
                    txtPatroncode.Select()
                    Exit Sub
                End If
                ' ## Check Hard Block
                objPatron.CheckBlock()
                ' When there are hard blocks, BlockOverride 1 lets staff confirm (the default
                ' button is No) and BlockOverride 0 refuses. Any other value skips both branches,
                ' and the request goes on without a prompt.
                If objPatron.dtHardBlock.Rows.Count > 0 Then
                    If objPatron.BlockOverride = 1 Then
                        If MessageBox.Show(Me.getMessage("สมาชิกนี้มีรายการ Hard Block {0} รายการ" & vbCrLf & "คุณต้องการให้ยืมหรือไม่ ?", objPatron.dtHardBlock.Rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Else
                            txtBarcode.Text = ""
                            txtBarcode.Select()
                            Exit Sub
                        End If
                    ElseIf objPatron.BlockOverride = 0 Then
                        MessageBox.Show(Me.getMessage("สมาชิกมีรายการ Hard Block ที่ไม่อนุญาตให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtBarcode.Text = ""
                        txtBarcode.Select()
                        Exit Sub
                    End If
                End If
                Try
                    ' Rules are looked up by patron type and item class. If no rule is found or
                    ' the rule forbids borrowing, this form stops without a message of its own.
                    Dim objRules As New RequestPolicy(objPatron.PatrontypeID, objItem.itemclassID)
                    If objRules.getRule = False Then
                        txtBarcode.SelectAll()
                        txtBarcode.Focus()
                        Exit Sub
                    End If
                    If objRules.AllowBorrow = False Then
                        txtBarcode.SelectAll()
                        txtBarcode.Focus()
                        Exit Sub
                    End If
                    ' The quota is soft. For example, with MAXDELIVERY 3, a patron who already has
                    ' 3 requests gets a Yes/No prompt, and No aborts.
                    If objPatron.DDRequestCount >= objRules.MAXDELIVERY Then
                        If MessageBox.Show(Me.getMessage("สมาชิกขอ Document Delivery มากกว่าจำนวนที่กำหนด อนุญาตให้ขอยืมหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            txtBarcode.SelectAll()
                            txtBarcode.Focus()
                            Exit Sub
                        End If
                    End If

                    ' A ddlocationid of "0" means the patron has no default branch. Staff must
                    ' choose one, and may store it in lib_ptuser as the patron's new default.
                    ' Cancelling the picker aborts the request.
                    If objPatron.ddlocationid = "0" Then
                        Dim frmDDLocation As New FrmCirDDLocation
                        If frmDDLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
                            objPatron.ddlocationid = frmDDLocation.ddlocationid
                            If MessageBox.Show(Me.getMessage("ต้องการบันทึกไว้เป็นค่า default สำหรับสมาชิกนี้หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                Dim dbex As New BelsaVik.Database.DbExecute
                                dbex.Execute("update lib_ptuser set ddlocationid = :ddlocationid where userid = :userid",
                                             New BelsaVik.Database.SQLParam(":ddlocationid", objPatron.ddlocationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                             New BelsaVik.Database.SQLParam(":userid", objPatron.rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            End If
                        Else
                            MessageBox.Show(Me.getMessage("โปรดระบุสาขาที่ต้องการให้จัดส่ง"))
                            txtBarcode.SelectAll()
                            txtBarcode.Focus()
                            Exit Sub
                        End If
                    Else
                        ' A stored branch that IsDDLocationOpened reports as closed goes through
                        ' the same picker and optional save.
                        If DDRequest.IsDDLocationOpened(objPatron.ddlocationid) = False Then
                            Dim frmDDLocation As New FrmCirDDLocation
                            If frmDDLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
                                objPatron.ddlocationid = frmDDLocation.ddlocationid
                                If MessageBox.Show(Me.getMessage("ต้องการบันทึกไว้เป็นค่า default สำหรับสมาชิกนี้หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    Dim dbex As New BelsaVik.Database.DbExecute
                                    dbex.Execute("update lib_ptuser set ddlocationid = :ddlocationid where userid = :userid",
                                                 New BelsaVik.Database.SQLParam(":ddlocationid", objPatron.ddlocationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                 New BelsaVik.Database.SQLParam(":userid", objPatron.rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                                End If
                            Else
                                MessageBox.Show("โปรดระบุสาขาที่ต้องการให้จัดส่ง")
                                txtBarcode.SelectAll()
                                txtBarcode.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                    Dim sDDReq As New sDDRequest
                    sDDReq.itemid = objItem.itemid
                    sDDReq.userid = objPatron.rPatronid
                    ' A fee is charged only for the PerItem fee type; every other type gives 0.
                    ' For example, a PerItem rule with feerate 20 sets FEE to 20.
                    Select Case objRules.feetypeid
                        Case RequestPolicy.FeeType.PerItem
                            sDDReq.FEE = objRules.feerate
                        Case Else
                            sDDReq.FEE = 0.0
                    End Select
                    ' The picker starts from the patron's branch, but the location it returns is
                    ' what is saved. The request's DDLOCID can therefore differ from
                    ' objPatron.ddlocationid.
                    Dim frmTime As New FrmDDSelectTimesSendAdd(objPatron.ddlocationid)
                    If frmTime.ShowDialog = Windows.Forms.DialogResult.OK Then
                        sDDReq.DDLOCID = frmTime.ddlocationid
                        sDDReq.senddate = frmTime.ddsenddate
                        sDDReq.sendtime = frmTime.ddsendtime
                    Else
                        txtBarcode.SelectAll()
                        txtBarcode.Focus()
                        Exit Sub
                    End If

                    Dim objDD As New DDRequest
                    ' On success the last action is recorded and the barcode box cleared. On
                    ' failure the barcode stays, so it can be retried.
                    If objDD.AddDD(sDDReq) Then
                        CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.DocumentDelivery)
                        txtBarcode.Text = ""
                    End If
                Catch ex As System.Exception
                    ' With FormID 32 and an empty third part, the code shown is "03.32..1",
                    ' followed by the exception text.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
                ' Reached after the Try finishes or after the Catch. An Exit Sub inside the Try
                ' leaves before this line, so the grid is not reloaded in those cases.
                Call Load_DD()
            End If
        End If
    End Sub

    Private Sub dgvDDList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDDList.CellClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim ID As String = ""

        ' For a cell click, CurrentRow is the clicked row. The id comes from the hidden colddid
        ' column.
        ID = dgvDDList.CurrentRow.Cells("colddid").Value.ToString
        Dim colName As String = dgvDDList.Columns(e.ColumnIndex).Name
        If colName = dgvDDList.Columns("ColDelete").Name Then
            ' InputBox returns an empty string both on Cancel and for a blank entry, so both show
            ' the message and stop.
            Dim Reason As Object = InputBox(Me.getMessage("โปรดระบุสาเหตุที่ลบ"), Me.getMessage("ลบรายการขอยืม"))
            If Reason.ToString = "" Then
                MessageBox.Show(Me.getMessage("โปรดระบุสาเหตุที่ลบ"))
                Exit Sub
            End If
            ' Both grids are reloaded after a successful delete.
            If DDRequest.DeleteDD(ID, Reason.ToString) Then
                Call Load_DD()
                Call Load_DDHistory()
            End If
        End If
        ' The tab caption is recounted from the grid after every cell click, not only after
        ' deletes.
        tpDD.Text = Me.getMessage("รายการขอรับบริการ Document Delivery ({0})", dgvDDList.RowCount)
    End Sub

    Private Sub dgvDDList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDDList.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        ' The detail form is filled from visible and hidden columns of the current row. The
        ' pending list is reloaded only when it returns OK.
        Dim frm As New FrmCirDDdetail
        frm.ddid = dgvDDList.CurrentRow.Cells("colddid").Value.ToString
        frm.barcode = dgvDDList.CurrentRow.Cells("colbarcodereq").Value.ToString
        frm.itemclassname = dgvDDList.CurrentRow.Cells("colitemclassreq").Value.ToString
        frm.title = dgvDDList.CurrentRow.Cells("coltitlereq").Value.ToString
        frm.ddlocationid = dgvDDList.CurrentRow.Cells("colddlocationid").Value.ToString
        frm.ddlocationname = dgvDDList.CurrentRow.Cells("collocationnamereq").Value.ToString
        frm.ddsenddate = dgvDDList.CurrentRow.Cells("colsenddate").Value.ToString
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Load_DD()
        End If
    End Sub

    ''' <summary>
    ''' Changing the page size returns to the first page, because the old page index may no longer
    ''' exist.
    ''' </summary>
    Private Sub cboRowPerPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        pageNo = 0
        ShowHistoryPage(pageNo)
    End Sub

    Private Sub btnFirstPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        ShowHistoryPage(pageNo)
    End Sub

    Private Sub btnPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrv.Click
        ' ShowHistoryPage disables this button on page 0, which keeps pageNo from going negative
        ' through it.
        pageNo -= 1
        ShowHistoryPage(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Disabled by ShowHistoryPage once the current page reaches the last row.
        pageNo += 1
        ShowHistoryPage(pageNo)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        ' With 25 rows at 10 per page, pageCount is 3, so the last page index is 2.
        pageNo = pageCount - 1
        ShowHistoryPage(pageNo)
    End Sub

    ''' <summary>
    ''' Also called directly by PreparePatron with a Nothing sender, so it must not depend on its
    ''' arguments.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.rPatronid = ""
        Me.Patronid = ""
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        txtBarcode.Text = ""
        txtBarcode.Enabled = True
        lblresult.Text = ""
        lblres.Text = ""
        ' ClearData also empties CirMod.LinkPatronID, so a later Refresh will not reload this
        ' patron.
        Me.ClearData()
    End Sub

    ''' <summary>
    ''' Resets the patron panel to blanks, the default user image and a deposit of "0", then clears
    ''' the grids and captions.
    ''' </summary>
    Sub ClearData()
        objUcPatron.txtPatronName.Text = ""
        objUcPatron.txtPatronCode.Text = ""
        objUcPatron.txtPatrontype.Text = ""
        objUcPatron.txtLastContactDate.Text = ""
        objUcPatron.txtLastContactAct.Text = ""
        objUcPatron.txtexpiredate.Text = ""
        objUcPatron.txtagenciesname.Text = ""
        objUcPatron.txtemail.Text = ""
        objUcPatron.pbPatron.Image = My.Resources.User
        objUcPatron.lblcurrentDeposit.Text = "0"
        objUcPatron.rPatronID = ""
        Me.rPatronid = ""
        CirMod.LinkPatronID = ""
        Me.Patronid = ""
        ClearDGV()
        ClearText()
    End Sub

    ''' <summary>
    ''' Setting dtHistory to Nothing and rowCount to 0 leaves the paging code with no rows;
    ''' pageCount keeps its old value until ShowHistoryPage runs again.
    ''' </summary>
    Private Sub ClearDGV()
        'remove จน record = 0
        dgvDDList.Rows.Clear()
        dgvHistory.Rows.Clear()
        dtHistory = Nothing
        rowCount = 0

    End Sub

    Private Sub ClearText()
        lblres.Text = ""
        lblresult.Text = ""
        ' Switches back to the pending tab and resets both tab captions to a count of 0.
        TabControl1.SelectedTab = tpDD
        tpDD.Text = Me.getMessage("รายการขอรับบริการ Document Delivery (0)")
        tpHistory.Text = Me.getMessage("ประวัติการขอรับบริการ Document Delivery (0)")

    End Sub

    ''' <summary>
    ''' Returns True only when the patron is found, not deleted, current (or renewed) and of a type
    ''' allowed to request. The form is cleared first, so a failed lookup leaves it empty.
    ''' </summary>
    Function PreparePatron(ByVal _Patronid As String) As Boolean
        Call btnClear_Click(Nothing, New System.EventArgs)
        Me.Patronid = _Patronid
        If Me.Patronid = "" Then
            lblresult.Text = Me.getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If
        objPatron = New CirPatron(Patronid, True)
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()
        ' Published before the deleted and expired checks. Those branches call btnClear_Click,
        ' which empties it again.
        CirMod.LinkPatronID = Patronid
        If objPatron.ISDeleted Then
            MessageBox.Show(Me.getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnClear_Click(Nothing, New System.EventArgs)
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If
        ' Yes opens renewal and reloads the patron by rPatronid. If the reload reports an error,
        ' the method returns False with that object still set. No clears the form.
        If objPatron.ISExpired Then
            If MessageBox.Show(Me.getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด " & vbCrLf & _
                                            "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                CirItfPatron.LoadRenewUser(objPatron.rPatronid)
                Dim userid As String = objPatron.rPatronid
                objPatron = New CirPatron(userid, True)
                If objPatron.geterror <> "" Then
                    Return False
                End If
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
            Else
                btnClear_Click(Nothing, New System.EventArgs)
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False
            End If
        End If
        'Check ระงับการยืม
        If objPatron.ISLocked <> "" Then
            ' The lock only raises a warning here; loading continues so the lists still show. The
            ' barcode handler refuses requests from locked patrons.
            MessageBox.Show(Me.getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"))
            lblres.Text = "สาเหตุการล็อก: " & objPatron.ISLocked
            txtPatroncode.Select()
        End If
        ' Any patron note is shown exactly as stored.
        If objPatron.PatronMark <> "" Then
            MessageBox.Show(objPatron.PatronMark)
        End If
        ' A disallowed patron type disables barcode entry and returns before either grid is
        ' loaded, so both grids stay empty.
        If RequestPolicy.IsAllowPTType(objPatron.PatrontypeID) = False Then
            MessageBox.Show(Me.getMessage("สมาชิกประเภท {0} ไม่มีสิทธิ์ขอยืมDocument Delivery", objPatron.Patrontype))
            txtBarcode.Enabled = False
            Return False
        Else
            txtBarcode.Enabled = True
        End If

        Call Load_DD()

        Call Load_DDHistory()
        txtBarcode.Select()
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the pending grid from objPatron.DDRequest, so objPatron must be loaded first. A
    ''' Nothing table leaves the grid empty and the caption unchanged.
    ''' </summary>
    Sub Load_DD()
        dtDDList = New DataTable
        dgvDDList.Rows.Clear()
        dtDDList = objPatron.DDRequest
        If IsNothing(dtDDList) Then
            Exit Sub
        End If
        For Each dr As DataRow In dtDDList.Rows
            ' Dates are stored as yyyyMMdd and times as HHmmss. They are joined with a space and
            ' parsed exactly. The request shows as a date only, the send as date and time, and an
            ' empty send date shows blank. The argument order must match the grid's column order,
            ' including the row-number cell, the two image columns and the hidden id columns at
            ' the end.
            dgvDDList.Rows.Add(False, "",
                               dr("barcode").ToString,
                               dr("title").ToString,
                               dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")",
                               Date.ParseExact(dr("ddreqdate").ToString & " " & dr("ddreqtime").ToString, "yyyyMMdd HHmmss", System.Threading.Thread.CurrentThread.CurrentCulture).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture),
                               dr("ddlocationname").ToString,
                               If(dr("ddsenddate").ToString = "", "", Date.ParseExact(dr("ddsenddate").ToString & " " & dr("ddsendtime").ToString, "yyyyMMdd HHmmss", System.Threading.Thread.CurrentThread.CurrentCulture).ToString("dd MMM yyyy HH:mm:ss", System.Threading.Thread.CurrentThread.CurrentUICulture)),
                               My.Resources.CheckOut16,
                               My.Resources.GridDelete16,
                               "",
                               dr("ddlocationid").ToString,
                               dr("userid").ToString,
                               dr("itemid").ToString,
                               dr("ddreqid").ToString
                               )
            ' The send-date cell turns red when a send date exists and DateDiff in hours from
            ' CirMod.dateserver to the scheduled send is zero or negative, meaning the send is
            ' close or already past.
            If dr("ddsenddate").ToString = "" OrElse DateDiff(DateInterval.Hour, CirMod.dateserver, Date.ParseExact(dr("ddsenddate").ToString & " " & dr("ddsendtime").ToString, "yyyyMMdd HHmmss", System.Threading.Thread.CurrentThread.CurrentCulture)) > 0 Then
            Else
                ' Rows.Count - 1 is the row just added in this loop pass.
                dgvDDList.Rows(dgvDDList.Rows.Count - 1).Cells("colsenddate").Style.ForeColor = Color.Red
            End If
        Next
        Dim MesText As String = "รายการขอรับบริการ Document Delivery ({0})"
        tpDD.Text = Me.getMessage(MesText, dtDDList.Rows.Count)

        dgvDDList.ClearSelection()
    End Sub
    Private Sub lnkSearchItem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchItem.LinkClicked
        Dim condition As String = ""
        ' An empty condition means the search was cancelled. Otherwise only the barcode text is
        ' filled in, and staff still press Enter to submit it.
        condition = CirItfCat.LoadCatSearchItem
        If condition = "" Then
            Exit Sub
        Else
            txtBarcode.Text = CirItem.GetItemBarcode(condition)
        End If

    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the current patron from scratch. With no patron loaded, PreparePatron shows the
        ' not-found message.
        PreparePatron(Patronid)
    End Sub
    Private Sub txtpage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpage.KeyDown
        ' page defaults to 0. A typed value is turned into a zero-based index, so typing 3 shows
        ' page index 2. Non-numeric text exits without paging.
        Dim page As Integer
        If e.KeyCode = Keys.Enter Then
            Dim pageValue As Integer
            If Integer.TryParse(txtpage.Text, pageValue) Then
                If pageValue > 0 Then
                    page = pageValue - 1
                End If
            Else
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor
            ShowHistoryPage(page)
            Cursor = Cursors.Default

        End If
    End Sub
    Private Sub txtpage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpage.KeyPress
        ' Setting Handled to True swallows the keystroke, so only the characters CheckDigitOnly
        ' lets through reach the box.
        Dim index As Int16 = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(index)
    End Sub

    ''' <summary>
    ''' Returns True (reject) for every key except digits 0-9, backspace, enter and the period.
    ''' </summary>
    Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57, vbKeyBack, vbKeyReturn, 46 '0-9, backspace, enter, dot 
            Case Else
                Return True
        End Select
        Return False
    End Function

    Private Sub txtPage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpage.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' Needs objPatron loaded. Records the row count, resets to page 0 and the first page size,
    ''' then shows that page. Setting SelectedIndex can also fire
    ''' cboRowPerPage_SelectedIndexChanged, which shows page 0 as well.
    ''' </summary>
    Private Sub Load_DDHistory()
        dtHistory = objPatron.DDRequestHistory
        If IsNothing(dtHistory) Then
            Exit Sub
        End If
        rowCount = dtHistory.Rows.Count
        pageNo = 0
        cboRowPerPage.SelectedIndex = 0
        Call ShowHistoryPage(pageNo)
        Dim MesText As String = "ประวัติการขอรับบริการ Document Delivery ({0})"
        tpHistory.Text = Me.getMessage(MesText, dtHistory.Rows.Count)
    End Sub

    ''' <summary>
    ''' Shows rows pageRow*page through min(pageRow*(page+1), rowCount) - 1. For example, 25 rows at
    ''' 10 per page on page 2 shows indexes 20 to 24, and pageCount is Ceiling(2.5) = 3.
    ''' </summary>
    Private Sub ShowHistoryPage(ByVal page As Integer)
        pageNo = page
        ' The combo's items must convert to Integer, since the page size is read straight from
        ' SelectedItem.
        pageRow = CType(cboRowPerPage.SelectedItem, Integer)
        pageCount = Math.Ceiling(rowCount / pageRow)
        If IsNothing(dtHistory) OrElse dtHistory.Rows.Count = 0 Then
            dgvHistory.Rows.Clear()
        Else
            dgvHistory.Rows.Clear()
            With dtHistory
                Dim cols As Integer, coln As Integer
                Dim I As Integer
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    cols = pageRow * (pageNo + 1) - 1
                Else
                    cols = rowCount - 1
                End If
                coln = pageRow * pageNo
                For I = coln To cols
                    dgvHistory.Rows.Add(
                               False, "",
                               dtHistory.Rows(I)("barcode").ToString,
                               dtHistory.Rows(I)("title").ToString,
                               dtHistory.Rows(I)("itemclassname").ToString & "(" & dtHistory.Rows(I)("collectionname").ToString & ")",
                                 Date.ParseExact(dtHistory.Rows(I)("ddreqdate").ToString & " " & dtHistory.Rows(I)("ddreqtime").ToString, "yyyyMMdd HHmmss", System.Threading.Thread.CurrentThread.CurrentCulture).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture),
                               dtHistory.Rows(I)("ddlocationname").ToString,
                               "",
                               dtHistory.Rows(I)("ddlocationid").ToString,
                               dtHistory.Rows(I)("userid").ToString,
                               dtHistory.Rows(I)("itemid").ToString,
                               dtHistory.Rows(I)("ddreqid").ToString
                               )
                Next
            End With
        End If
        ' The page box stays editable only when there is more than one page.
        lblallpage.Text = "/" & pageCount
        If pageCount > 1 Then
            txtpage.Text = pageNo + 1
            txtpage.Enabled = True
        Else
            txtpage.Text = pageNo + 1
            txtpage.Enabled = False
        End If
        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and Last stay enabled while rows remain past this page. With 25 rows at 10 per page
        ' this is true on page 1 (20 < 25) and false on page 2 (30 is not below 25).
        If pageRow * (pageNo + 1) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        ' The search returns an empty id when cancelled, and then nothing is loaded.
        Patronid = CirItfPatron.LoadSearchUser()
        If Patronid <> "" Then
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            PreparePatron(Patronid)
        End If
    End Sub

End Class
