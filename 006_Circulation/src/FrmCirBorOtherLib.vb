' Runs the staff side of requesting items from another library for one patron. A patron comes from
' the code box, the search link, or an id left in CirMod.LinkPatronID by another form.
' PreparePatron loads and checks that patron, and ShowItemRequest then fills the grid with the
' patron's open requests. Scanning a barcode runs ReadItem, which submits a RequestItem and
' reloads the grid. The grid and toolbar actions cancel or swap requests, picking the RequestItem
' method from the item's current status. Patronid and objPatron carry the current patron between
' handlers, and objUcPatron must be built by Refresh before any load or clear runs.
Imports BelsaVik.Database

Partial Public Class FrmCirBorOtherLib
    Inherits BelsaVik._inheritForm

    Private Const Formid As Integer = 45

    ''' <summary>
    ''' Patron summary control, rebuilt on each Refresh. ClearData writes straight into its text
    ''' boxes, so it must exist before PreparePatron, ClearForm or btnClear run.
    ''' </summary>
    Private objUcPatron As UscPatron
    ''' <summary>
    ''' Current patron. Nothing means no patron is chosen, and most handlers return early in that
    ''' case. ShowItemRequest reads it without a check, so call it only after PreparePatron has set
    ''' it.
    ''' </summary>
    Private objPatron As CirPatron
    Private rPatronid As String
    ''' <summary>
    ''' Id last given to PreparePatron. btnRefresh reloads from it, and an empty value means there
    ''' is nothing to reload.
    ''' </summary>
    Private Patronid As String
    Private strSQL As String
    ''' <summary>
    ''' Consulted in PreparePatron to decide whether the patron's type may make requests at all.
    ''' </summary>
    Private objBorPolicy As BorOtherLibPolicy = New BorOtherLibPolicy

    ''' <summary>
    ''' Refresh queues this through BeginInvoke when the user lacks both privileges.
    ''' </summary>
    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checkbox column only exists after InitializeComponent, so its header cell can only be
    ''' replaced with the BelsaVik header cell after that call.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        colBorrowCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub

    ''' <summary>
    ''' Passes "E" to CirMod.ChangeKeyBoard each time the patron code box gains focus.
    ''' </summary>
    Private Sub txtpatroncode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatroncode.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub

    ''' <summary>
    ''' Left empty; the form's setup and patron loading happen in Refresh.
    ''' </summary>
    Private Sub FrmCirBorOtherLib_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Does the form's setup: a permission gate, a new patron control, and reloading a patron
    ''' handed over by another form when one is set.
    ''' </summary>
    Public Overrides Sub Refresh()
        ' Either privilege is enough; the form closes only when both are missing.
        If Not BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") _
            AndAlso Not BelsaVik.Member.UserPrivilege.Permission("BORPRIVFLAG") Then
            MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิทำรายการขอยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' BeginInvoke only queues the close. Refresh stops here, and the form
            ' closes after this handler returns.
            Me.BeginInvoke(New Windows.Forms.MethodInvoker(AddressOf unloadMe))
            Exit Sub
        End If
        'Uc Patron
        gbxPatron.Controls.Clear()
        ' The old control was removed by Controls.Clear, so objUcPatron must point at this new one
        ' for later setPatron and ClearData calls to reach the visible control.
        objUcPatron = New UscPatron
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()
        'Clear ใบหน้า ค่า พรบ.fix 20/02/2557
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then
            ' When ShowPatronBefore is NO or FALSE in any letter case, a carried-over patron is
            ' not reused. The form is cleared if one was set, and the link is emptied so the code
            ' below falls through to the code box.
            If CirMod.LinkPatronID <> "" Then
                Me.btnclear.PerformClick()
            End If
            CirMod.LinkPatronID = ""
        End If

        'Fix Cir 2556 receive data from other form
        If CirMod.LinkPatronID <> "" Then
            ' The id is taken from the shared link. The code box is filled from it, then
            ' PreparePatron loads the patron.
            Patronid = CirMod.LinkPatronID
            'End Fix Cir 2556 receive data from other form
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)

            ' The request list is queried only when PreparePatron reports a usable patron, because
            ' ShowItemRequest needs objPatron.
            Dim res As Boolean = True
            ''ดึงข้อมูลผู้ใช้ขึ้นมา เรียกใช้ modNormal
            res = PreparePatron(Patronid)

            ' แสดงข้อมูลขอยืม
            If res = True Then
                ShowItemRequest()
            End If
        Else
            ' No carried-over patron, so wait for a code to be typed.
            txtPatroncode.Select()
        End If
    End Sub

    ''' <summary>
    ''' Enter in a non-empty code box takes the same path as the OK button; Enter in an empty box is
    ''' ignored.
    ''' </summary>
    Private Sub txtPatroncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown
        If txtPatroncode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                btnPatronOk_Click(sender, New EventArgs)
            End If
        End If

    End Sub

    Private Sub btnPatronOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPatronOk.Click
        If txtPatroncode.Text <> "" Then
            ' The trimmed code is turned into an id. An unknown code gives an empty id, which
            ' PreparePatron reports as patron not found.
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
            Dim res As Boolean = True
            ''ดึงข้อมูลผู้ใช้ขึ้นมา เรียกใช้ modNormal
            res = PreparePatron(Patronid)
            ' แสดงข้อมูลขอยืม
            If res = True Then
                ShowItemRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads and checks a patron in a fixed order: deleted, expired (with an offer to renew),
    ''' locked, marks, then the type policy. Returns True when the list should be shown. A locked
    ''' patron still returns True, so the list appears, and ReadItem then blocks new requests.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ' Wipes the previous patron first, and Patronid with it, which is why the argument is
        ' assigned again on the next line.
        ClearForm()
        Patronid = _Patronid
        'ค้นหา ID ของสมาชิก
        If Patronid = "" Then
            lblresult.Text = Me.getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If
        ' The patron is pushed into the summary control before any check, so it shows even when a
        ' check below rejects the patron.
        objPatron = New CirPatron(Patronid, True)

        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()

        ' Keeps CirMod.LinkPatronID on this patron. An empty link is simply set. A different
        ' patron first has CirMod.CirFormClear applied to this form, then takes the link. The same
        ' patron leaves it alone.
        If CirMod.LinkPatronID = "" Then
            'จำพิมพ์นี้ กรณีอยู่ข้ามฟอร์ม
            CirMod.LinkPatronID = Patronid
        ElseIf CirMod.LinkPatronID <> Patronid Then
            'จำพิมพ์ต่าง clear ข้อความก่อน
            CirMod.CirFormClear(Me)
            CirMod.LinkPatronID = Patronid
        End If

        ' A deleted patron is warned about, and then the whole form and the shared link are
        ' cleared.
        If objPatron.ISDeleted Then
            MessageBox.Show(Me.getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnClear_Click(Nothing, New EventArgs)
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If

        ' An expired patron gets a Yes/No offer. Yes opens the renewal dialog and then reloads the
        ' patron so the new expiry is used. No clears the form as in the deleted case.
        If objPatron.ISExpired Then
            If MessageBox.Show(Me.getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbCrLf _
            & "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), "", MessageBoxButtons.YesNo) = MsgBoxResult.Yes Then
                '=================เรียก dialog Renew
                CirItfPatron.LoadRenewUser(objPatron.rPatronid)
                Dim strID As String
                strID = objPatron.rPatronid
                ' The reload reads by rPatronid. A load error returns False before the summary
                ' control is updated.
                objPatron = New CirPatron(strID, True)
                If objPatron.geterror <> "" Then
                    Return False
                End If
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
                '===================================
            Else
                btnClear_Click(Nothing, New EventArgs)
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False
            End If
        End If

        ' A lock only shows its message and reason in lblres. It does not stop the load, so the
        ' patron's existing requests are still listed.
        If objPatron.ISLocked <> "" Then
            MessageBox.Show(Me.getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"))
            lblres.Text = "สาเหตุการล็อก: " & objPatron.ISLocked
            txtPatroncode.Select()
        End If
        'Show officermark
        If objPatron.PatronMark <> "" Then
            ' A non-empty patron mark is also shown as a pop-up, besides the red label below.
            MessageBox.Show(objPatron.PatronMark)
        End If

        ' Both labels are always set, so an empty mark clears whatever the previous patron showed.
        lblPatronMark.Text = objPatron.PatronMark
        lblPatronMark.ForeColor = System.Drawing.Color.Red

        lblOfficerMark.Text = objPatron.OFFICERMARK
        lblOfficerMark.ForeColor = System.Drawing.Color.Red
        'end

        If Not objBorPolicy.IsAllowPTType(objPatron.PatrontypeID) Then
            ' A patron type the policy rejects cannot scan items: the barcode box stays disabled
            ' until ClearForm or btnClear enables it again, and False keeps the list hidden.
            MessageBox.Show(Me.getMessage("สมาชิกประเภท {0} ไม่มีสิทธิ์ขอยืมทรัพยากรข้ามสาขา", objPatron.Patrontype))
            txtBarcode.Enabled = False
            Return False
        End If

        ' A usable patron moves focus to the barcode box for scanning.
        txtBarcode.Select()
        Return True
    End Function

    ''' <summary>
    ''' Does the same resets as ClearForm and also empties CirMod.LinkPatronID, so no other form
    ''' picks the patron up. Refresh triggers it through PerformClick, and PreparePatron calls it
    ''' directly with no sender.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click

        rPatronid = ""
        Patronid = ""

        ' The tab caption is reset to a count of 0 to match the emptied grid.
        tpBorrow.Select()
        tpBorrow.Text = Me.getMessage("รายการขอยืมข้ามห้องสมุด ({0})", "0")
        objPatron = Nothing
        txtPatroncode.Text = ""

        txtPatroncode.Focus()
        txtBarcode.Text = ""
        txtBarcode.Enabled = True
        lblresult.Text = ""
        lblres.Text = ""

        'Fix Cir 2556 receive data from other form
        CirMod.LinkPatronID = ""
        'End Fix Cir 2556 receive data from other form

        Call ClearData()
    End Sub

    ''' <summary>
    ''' Same as btnClear except that CirMod.LinkPatronID is kept, because PreparePatron calls this
    ''' before comparing the new patron with the link.
    ''' </summary>
    Public Sub ClearForm()

        rPatronid = ""
        Patronid = ""

        tpBorrow.Select()
        tpBorrow.Text = Me.getMessage("รายการขอยืมข้ามห้องสมุด ({0})", "0")
        objPatron = Nothing
        txtPatroncode.Text = ""

        txtPatroncode.Focus()
        txtBarcode.Text = ""
        txtBarcode.Enabled = True
        lblresult.Text = ""
        lblres.Text = ""

        Call ClearData()
    End Sub

    ''' <summary>
    ''' Blanks every field of the patron control, resets the picture to the placeholder and the
    ''' deposit to "0", clears both mark labels and the ids, then empties the grid.
    ''' </summary>
    Public Sub ClearData()
        '------------------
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
        ' The control's own id is emptied so it no longer refers to the old patron.
        objUcPatron.rPatronID = ""
        '------------------
        lblOfficerMark.Text = ""
        lblPatronMark.Text = ""
        rPatronid = ""
        Patronid = ""

        Call ClearDGV()
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Removes the grid rows only; the tab caption count is set by its callers.
    ''' </summary>
    Private Sub ClearDGV()
        dgvBorrow.Rows.Clear()

    End Sub

    Private Sub ClearText()

    End Sub

    ''' <summary>
    ''' Fills the grid with the current patron's requests whose flag is 0 or 1, oldest request
    ''' first, and always ends by writing the row count into the tab caption.
    ''' </summary>
    Public Sub ShowItemRequest()
        dgvBorrow.Rows.Clear()
        '===============================
        '0 = มีการขอยืมทรัพยากร
        '1 = มีการทำรายการยืมทรัพยากรมารับทรัพยากรแล้ว
        '2 = มีการ Cancel คำขอยืม
        '3 = มีการทำรายการยืมทรัพยากรแล้ว
        '===============================
        Dim dt As DataTable
        Try
            ' Inner joins are used, so a request is listed only when its item has matching bib,
            ' location, item class and collection rows.
            strSQL = " select lib_item.itemid,  lib_item.barcode,  lib_item.callno,  lib_item.locationid,  lib_item.unit,"
            strSQL &= " lib_item.itemid,  lib_item.bibid,  "
            strSQL &= " lib_ciritemrequest.requestdate, lib_ciritemrequest.expiredate, lib_ciritemrequest.informdate, "
            strSQL &= " lib_ciritemrequest.requestflag,lib_ciritemrequest.requestid,  "
            strSQL &= " lib_location.locationnamethai,  lib_bibinfo.title,  lib_itemclass.itemclassname , lib_collection.collectionname "
            strSQL &= " from lib_ciritemrequest join lib_item on lib_ciritemrequest.itemid =lib_item.itemid"
            strSQL &= " join lib_bibinfo on lib_item.bibid =lib_bibinfo.bibid"
            strSQL &= " join lib_location on lib_item.locationid =lib_location.locationid"
            strSQL &= " join lib_itemclass on lib_item.itemclassid =lib_itemclass.itemclassid"
            strSQL &= " join lib_collection on lib_item.collectionid = lib_collection.collectionid "
            strSQL &= " where(lib_ciritemrequest.userid   = :userid )"
            ' Flags 2 and 3 are left out, so cancelled and completed requests do not appear.
            strSQL &= " and lib_ciritemrequest.requestflag in ('0','1')"
            strSQL &= " order by lib_ciritemrequest.requestdate"
            ' The user id is bound as a Varchar2 parameter of size 100 instead of being joined
            ' into the SQL text.
            Dim param() As SQLParam = {New SQLParam(":userid", objPatron.rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            Dim Db As New DbExecute
            dt = Db.GetRows(strSQL, param)
            ' A Nothing result with no error text shows no message and leaves the grid empty.
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 0, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            ElseIf dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' Flag 0 becomes the request label. Flag 1 becomes a pick-up-by text whose
                    ' date is the request's expiredate, formatted "dd MMM yyyy" in the current UI
                    ' culture.
                    Dim ch As String = dr("requestflag").ToString
                    If ch = "0" Then
                        ch = Me.getMessage("ขอยืม")
                    ElseIf ch = "1" Then
                        ch = Me.getMessage("รับภายในวันที่ {0}", CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr("expiredate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture))
                    End If

                    ' The values must follow the grid's column order. The row-number cell is left
                    ' empty for RowPrePaint to fill. The title column joins title and unit with a
                    ' space, and the class column shows class then collection in brackets, e.g.
                    ' "Book" and "General" give "Book(General)".
                    Me.dgvBorrow.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, _
                                          dr("callno").ToString, dr("title").ToString + " " + dr("unit").ToString, dr("itemclassname").ToString + "(" + dr("collectionname").ToString + ")", _
                                          CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr("requestdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                          ch, dr("locationnamethai").ToString, dr("bibid").ToString, dr("requestid").ToString, _
                          My.Resources.GridDelete16)
                Next
                ' Leaves no row selected after the reload.
                Me.dgvBorrow.ClearSelection()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 0, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Runs after the Try, so the caption shows the real row count even when loading failed.
        Me.tpBorrow.Text = Me.getMessage("รายการขอยืมข้ามห้องสมุด ({0})", Me.dgvBorrow.Rows.Count.ToString)

    End Sub

    ''' <summary>
    ''' Edits the patron and officer marks in a dialog. On OK only the two labels take the new text;
    ''' objPatron keeps the values it was loaded with.
    ''' </summary>
    Private Sub btnEditnote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditnote.Click

        If objPatron Is Nothing Then Exit Sub
        Dim f As New FrmCirAddnote(objPatron.rPatronid)
        f.Patronname = objPatron.Patronname
        f.patronmark = objPatron.PatronMark
        f.Officermark = objPatron.OFFICERMARK
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblOfficerMark.Text = f.Officermark
            lblPatronMark.Text = f.patronmark
        End If
    End Sub

    ''' <summary>
    ''' Enter in a non-empty barcode box submits the scan.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                ReadItem()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks service hours, resolves the barcode, needs a loaded and unlocked patron, then submits
    ''' the request. The barcode box is cleared on every path except the out-of-hours and locked
    ''' exits.
    ''' </summary>
    Private Sub ReadItem()
        If Not CirUtil.InTimeBorrow() Then
            txtBarcode.Select()
            MessageBox.Show(Me.getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Exit Sub
        End If
        'อ่าน ItemID
        Dim ItemID As String
        ' An unknown barcode gives an empty id, and the box is cleared with no message.
        ItemID = CirItem.GetItemID(txtBarcode.Text)

        If ItemID = "" Then
            txtBarcode.Text = ""
            Exit Sub
        End If

        ' The item is loaded before the patron check, so a missing patron is reported only after a
        ' valid barcode.
        Dim objItem As New CirItem(ItemID, True)

        If objPatron Is Nothing Then
            MessageBox.Show(Me.getMessage("กรุณาระบุรหัสสมาชิก"))
            txtPatroncode.Select()
            txtBarcode.Text = ""
            Exit Sub
        End If
        If objPatron.ISLocked <> "" Then
            MessageBox.Show(Me.getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"))
            lblres.Text = "สาเหตุการล็อก: " & objPatron.ISLocked
            txtPatroncode.Select()
            Exit Sub
        Else
            Dim objReq As New RequestItem
            objReq.setproperty(objPatron, objItem)
            ' Only a successful request reloads the grid, but the last action is recorded either
            ' way.
            Dim res As Boolean = objReq.DoRequest
            'บันทึกประวูการใช้บริการของผู้ใช้
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Request)
            If res Then
                Call ShowItemRequest()
            End If
        End If
        txtBarcode.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps column 1 as a 1-based row number: row index 0 shows 1, index 4 shows 5. The cell is
    ''' written only when its value differs, so rows renumber after adds and removals.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBorrow.RowPrePaint
        ' Number of col RowNo
        Dim datagrid As DataGridView = DirectCast(sender, DataGridView)
        If Not Equals(datagrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then datagrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Cancels every checked request after a Yes and a reason; the same reason is used for all of
    ''' them.
    ''' </summary>
    Private Sub tsbDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelAll.Click
        If objPatron Is Nothing Then Exit Sub
        If Not CirUtil.InTimeBorrow() Then
            txtBarcode.Select()
            MessageBox.Show(Me.getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Exit Sub
        End If
        Dim dic As Dictionary(Of String, String) = New Dictionary(Of String, String)
        ' Commits a pending checkbox click so the loop reads the latest tick.
        dgvBorrow.EndEdit()
        For Each row As DataGridViewRow In dgvBorrow.Rows
            If CBool(row.Cells("colBorrowCheck").Value) Then
                ' Request id maps to item id. The loop below walks this dictionary, not the grid,
                ' so reloading the grid inside it is harmless.
                dic.Add(row.Cells("ColBorrowreqid").Value.ToString, row.Cells("ColBorrowItemid").Value.ToString)
            End If
        Next
        If dic.Count = 0 Then
            MessageBox.Show(Me.getMessage("โปรดเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim msg As String = ""
            msg &= Me.getMessage("ท่านต้องการลบรายการขอยืม {0} รายการ ใช่หรือไม่", CStr(dic.Count))
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                'ถามเหตุผล
                Dim str As String = InputBox("", Me.getMessage("โปรดระบุเหตุผลการลบรายการขอยืม"))
                ' An empty reason stops before any cancel. InputBox also returns an empty string
                ' when Cancel is pressed.
                If str = "" Then
                    MessageBox.Show(Me.getMessage("โปรดระบุเหตุผลการลบรายการขอยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    '   ยกเลิกคืนค่าไม่ถูกต้อง
                    Exit Sub
                End If

                Dim strReqid As String
                Dim RecItemid As String
                Dim _r As Boolean = True
                Dim objReq As RequestItem
                Dim lstError As List(Of String) = New List(Of String)
                '   วนลูปลบตามจำนวนช่อง
                For Each ds As KeyValuePair(Of String, String) In dic
                    strReqid = ds.Key
                    RecItemid = ds.Value
                    objReq = New RequestItem(strReqid)
                    Dim itemstatus As String = CirItem.GetItemstatus(RecItemid)
                    '   ยกเลิกกรณีอยู่ระหว่าง เตรียมรับขอยืม
                    Select Case itemstatus
                        Case "12", "1"
                            _r = objReq.DeleteBeforeTransit(str, 4)
                        Case "29"
                            '   ยกเลิกกรณีอยู่ระหว่าง รับขอยืม
                            _r = objReq.DeleteAfterTransit(str)
                        Case "9"
                            _r = objReq.DeleteWhileTransit(str)
                        Case Else
                            _r = objReq.Deleterequest(str, 4)

                    End Select

                    ' Failures are collected by barcode, though only their count is shown. Each
                    ' success reloads the grid at once.
                    If Not _r Then
                        lstError.Add(CirItem.GetItemBarcode(ds.Value))
                    Else
                        Call ShowItemRequest()
                    End If
                Next
                ' One message sums up all failures; e.g. 3 checked rows with 1 failure reports 1
                ' item.
                If lstError.Count > 0 Then
                    MessageBox.Show(Me.getMessage("ลบข้อมูลไม่สำเร็จ {0} รายการ", CStr(lstError.Count)))
                End If
            End If
            '   บันทึกประวัติล่าสุด
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Request)
        End If 'ตรวจสอบการเลือก
    End Sub

    Private Sub dgvBorrow_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellClick
        ' Header clicks give an index of -1 and are ignored, and only the delete column acts.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim aName As String = dgvBorrow.Columns(e.ColumnIndex).Name
        If aName = dgvBorrow.Columns("colborrowdelete").Name Then
            ''ถามก่อนลบ ยกเลิกแล้วจบการทำงาน
            Dim msg As String = ""
            msg &= Me.getMessage("ท่านต้องการลบรายการขอยืม {0} รายการ ใช่หรือไม่", "1")
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                '   ถามเหตุผล
                Dim str As String = InputBox("", Me.getMessage("โปรดระบุเหตุผลการลบรายการขอยืม"))
                If str = "" Then
                    MessageBox.Show(Me.getMessage("โปรดระบุเหตุผลการลบรายการขอยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    '   ยกเลิกคืนค่าไม่ถูกต้อง
                    Exit Sub
                End If

                ' Both ids are read from the clicked row before anything reloads the grid.
                Dim strReqid As String = dgvBorrow("colborrowReqid", e.RowIndex).Value.ToString
                Dim RecItemid As String = dgvBorrow("ColBorrowItemID", e.RowIndex).Value.ToString

                Dim _r As Boolean = True

                Dim objReq As RequestItem = New RequestItem(strReqid)
                '   ยกเลิกกรณีอยู่ระหว่าง เตรียมรับขอยืม
                Dim itemstatus As String = CirItem.GetItemstatus(RecItemid)
                ' The item's status picks the cancel, as in the checked-rows delete; a failed
                ' cancel is reported.
                Select Case itemstatus
                    Case "12", "1"
                        _r = objReq.DeleteBeforeTransit(str, 4)
                    Case "29"
                        '   ยกเลิกกรณีอยู่ระหว่าง รับขอยืม
                        _r = objReq.DeleteAfterTransit(str)
                    Case "9"
                        _r = objReq.DeleteWhileTransit(str)
                    Case Else
                        _r = objReq.Deleterequest(str, 4)
                End Select
                If Not _r Then
                    MessageBox.Show(Me.getMessage("ลบข้อมูลไม่สำเร็จ {0} รายการ", "1"))
                End If
                ' The grid is reloaded and the action recorded even when the cancel failed.
                Call ShowItemRequest()

                CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Request)
            End If 'DialogResult.Yes
        End If
    End Sub

    ''' <summary>
    ''' Opens the row's catalog item read-only from its bib and item ids.
    ''' </summary>
    Private Sub dgvBorrow_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' แสดงรายละเอียดทรัพยากร
        Dim ItemID As String = ""
        Dim BibID As String = ""
        ItemID = dgvBorrow("ColBorrowItemID", e.RowIndex).Value.ToString
        BibID = dgvBorrow("ColBorrowBibid", e.RowIndex).Value.ToString
        CirItfCat.LoadItem(BibID, ItemID, BelsaVik.OpenMode.ReadOnly)


    End Sub

    ''' <summary>
    ''' Swaps the item of exactly one checked request for another copy. Zero checked rows reuses the
    ''' pick-rows-to-delete warning, and more than one asks for a single row.
    ''' </summary>
    Private Sub tsbChangeCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbChangeCopy.Click
        If objPatron Is Nothing Then Exit Sub
        If Not CirUtil.InTimeBorrow() Then
            txtBarcode.Select()
            MessageBox.Show(Me.getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Exit Sub
        End If
        Dim lst As List(Of String) = New List(Of String)
        Dim ItemIDBorrow As String = ""
        Dim BIBIDBorrow As String = ""
        Dim reqid As String = ""
        dgvBorrow.EndEdit()
        ' The three ids keep the last checked row's values, which is the only checked row whenever
        ' the swap goes ahead.
        For Each row As DataGridViewRow In dgvBorrow.Rows
            If CBool(row.Cells("colBorrowCheck").Value) Then
                lst.Add(row.Cells("ColBorrowreqid").Value.ToString)
                ' หา item id
                reqid = row.Cells("ColBorrowreqid").Value.ToString
                ItemIDBorrow = row.Cells("ColBorrowitemid").Value.ToString
                BIBIDBorrow = row.Cells("ColBorrowbibid").Value.ToString
            End If
        Next
        If lst.Count = 0 Then
            MessageBox.Show(Me.getMessage("โปรดเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf lst.Count > 1 Then
            MessageBox.Show(Me.getMessage("โปรดเลือกครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim msg As String = ""
            msg &= Me.getMessage("ท่านต้องการเปลี่ยนรายการขอยืมใช่หรือไม่")
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                Dim ItemCopyID As String = ""
                Dim rReason As String = "change item"

                Dim objreq As RequestItem
                Dim _r As Boolean = True

                ' FrmCirItemCopy offers another copy. Cancel or no choice leaves ItemCopyID empty
                ' and exits before anything is recorded.
                Dim f As New FrmCirItemCopy(BIBIDBorrow, ItemIDBorrow)
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ItemCopyID = f.seletedItemID
                End If
                If ItemCopyID = "" Then Exit Sub
                objreq = New RequestItem
                Dim objNewItem = New CirItem(ItemCopyID, True)
                objreq.setproperty(objPatron, objNewItem)

                ' Only an old item with status "12" allows the swap; any other status shows a
                ' refusal. The grid is reloaded in both cases.
                Dim itemstatus As String = CirItem.GetItemstatus(ItemIDBorrow)
                '   ยกเลิกกรณีอยู่ระหว่าง เตรียมรับขอยืม
                Select Case itemstatus
                    Case "12"
                        _r = objreq.ChangeItem(reqid, objNewItem, rReason)
                    Case Else
                        MessageBox.Show(Me.getMessage("ไม่อนุญาตให้เปลี่ยนทรัพยากร เนื่องจากทำรายการส่งออกแล้ว"))
                        _r = False
                End Select

                Call ShowItemRequest()
            End If
            'บันทึกประวัติล่าสุด
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Request)
        End If 'ตรวจสอบการเลือก
    End Sub

    ''' <summary>
    ''' Puts a catalog-picked item's barcode into the box without submitting it; Enter then runs
    ''' ReadItem. An empty pick changes nothing.
    ''' </summary>
    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Call in catalog search item
        Dim itemid As String = ""
        itemid = CirItfCat.LoadCatSearchItem()
        If itemid = "" Then Exit Sub
        txtBarcode.Text = CirItem.GetItemBarcode(itemid)
    End Sub

    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        ' Whatever the search returns replaces Patronid, so an empty result also leaves btnRefresh
        ' with nothing to reload.
        Patronid = CirItfPatron.LoadSearchUser()

        If Patronid <> "" Then
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim res As Boolean = True
            'ดึงข้อมูลผู้ใช้ขึ้นมา เรียกใช้ modNormal
            res = PreparePatron(Patronid)
            'แสดงข้อมูลขอยืม
            If res = True Then
                ShowItemRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as btnSearchItem: fills the barcode box from a catalog pick and leaves submitting to
    ''' Enter.
    ''' </summary>
    Private Sub lnkSearchitem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchitem.LinkClicked
        ' Call in catalog search item
        Dim itemid As String = ""
        itemid = CirItfCat.LoadCatSearchItem()
        If itemid = "" Then Exit Sub
        txtBarcode.Text = CirItem.GetItemBarcode(itemid)
    End Sub

    ''' <summary>
    ''' Reloads the current patron from the database and redoes every check in PreparePatron, then
    ''' reloads the request list.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' With no patron loaded there is nothing to refresh.
        If Patronid = "" Then Exit Sub
        Dim res As Boolean = True
        res = PreparePatron(Patronid)

        '-------------------------------------------------------------------
        'เป็นการ Call process หลักของผู้ใช้ โดย หายทำการ locate ไปยัง Patron Barcode จนถึง Load ข้อมูลของลูกค้า
        'และ Return สถานะกลับ
        '-------------------------------------------------------------------
        ' แสดงข้อมูลขอยืม
        If res = True Then
            ShowItemRequest()
        End If
    End Sub
End Class
