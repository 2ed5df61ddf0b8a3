' Runs the patron and hold-entry side of the circulation hold form. A patron code or search result
' goes through PreparePatron, which loads the patron, handles deleted and expired members and
' links the patron in CirMod.LinkPatronID. PrepareHoldProcess then builds objHold from objPatron.
' A barcode or bibliographic id entered after that is checked against a HoldPolicy, prepared by
' objHold, shown with its current queue and offered for saving. Patronid, objPatron, objHold and
' POHold are shared across these handlers, so a successful PreparePatron must come before any hold
' entry.
Imports System.Data.OleDb
Imports System.Threading
Imports BelsaVik
Imports Microsoft.Reporting.WinForms


Partial Public Class FrmCirHold
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    ''' <summary>
    ''' Starts as a default policy and is replaced on every barcode or bib lookup by one built from
    ''' patron and item values; the save handlers use whichever policy was built last.
    ''' </summary>
    Dim POHold As New HoldPolicy()

    Public Sub New()
        CirUtil.TimeServer()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ColitemholdCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        Me.ColBibholdLstCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub

    ''' <summary>
    ''' Hands the form itself to callers that only know it through ItfCirculation.
    ''' </summary>
    Public Shadows ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property

    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies privileges, rebuilds the patron panel, reloads locations and then resolves the
    ''' linked patron, giving three outcomes: load the linked patron, clear a patron left from
    ''' earlier, or just focus the code box.
    ''' </summary>
    Public Overrides Sub Refresh()

        ' These buttons are only disabled here and never enabled, so a missing permission keeps
        ' them off for this form instance.
        If Not Member.UserPrivilege.Permission("ADDHOLPRIVFLAG") Then
            btnSaveItem.Enabled = False
            btnSaveBib.Enabled = False
        End If
        If Not Member.UserPrivilege.Permission("MODIFYHOLDPRIVFLAG") Then
            tsbItemholdEditQ.Enabled = False
            tsbItemholdDelQ.Enabled = False
            tsbBibholdDelQ.Enabled = False
        End If
        'ล้าง GroupBox
        If objUcPatron IsNot Nothing Then objUcPatron.Dispose()
        ' The old panel is disposed and removed before the new one is added, so the group box
        ' holds only one UscPatron.
        gbxPatron.Controls.Clear()
        'โหลด UC ผู้ใช้บริการเข้า GroupBox
        objUcPatron = New UscPatron
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()
        'โหลดสถานที่จอง
        Load_location()

        ' The setting is compared case-insensitively, so "false", "False" and "FALSE" all blank
        ' the linked patron and the form opens empty.
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then
            CirMod.LinkPatronID = ""
        End If

        If CirMod.LinkPatronID <> "" Then
            Patronid = CirMod.LinkPatronID
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim check = PreparePatron(Patronid)
            If check = True Then
                PrepareHoldProcess()

            End If

        ElseIf CirMod.LinkPatronID = "" And Patronid <> "" Then
            ' No patron is linked, but this form still holds one from an earlier visit, so the
            ' clear button wipes it.
            btnClear.PerformClick()
        Else
            txtPatroncode.Select()
        End If
    End Sub

    Private Sub txtpatroncode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatroncode.GotFocus
        ChangeKeyBoard("E")
    End Sub
    Private Sub FrmCirHold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Load_location()

        Try
            dtlocation = New DataTable
            ' Only active locations (locationstatus = 1) are read. The text is joined as "initial
            ' : name" and keeps the column name locationnamethai, so DisplayMember below can use
            ' it.
            Dim sql As String = "select locationid, locationinitial || ' : ' ||locationnamethai locationnamethai from lib_location where locationstatus = 1 order by locationnamethai"
            Dim db As New Database.DbExecute
            dtlocation = db.GetRows(sql)

            If db.GetError <> "" Then
            End If

            If Not IsNothing(dtlocation) Then
                cbolocation.DataSource = dtlocation
                cbolocation.ValueMember = "locationid"
                cbolocation.DisplayMember = "locationnamethai"
                ' The default location is given as a Decimal, the same type used for every
                ' location selection on this form.
                cbolocation.SelectedValue = CDec("99")

                ' Both combos show the same DataTable. The title combo binds through its own
                ' DataView, so each combo keeps its own position.
                cbolocationbib.DataSource = New DataView(dtlocation)
                cbolocationbib.ValueMember = "locationid"
                cbolocationbib.DisplayMember = "locationnamethai"
                cbolocationbib.SelectedValue = CDec("99")

            End If
        Catch ex As Exception
            ' The error text reads 03.<formid>.1.1 followed by the exception message; the third
            ' part tells this handler apart from the bib handler, which uses 2.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSearchPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty id back from the search means no patron was chosen, and nothing else happens.
        Patronid = CirItfPatron.LoadSearchUser()
        If Patronid <> "" Then
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim showholdcheck As Boolean = True
            showholdcheck = PreparePatron(Patronid)
            If showholdcheck = True Then
                'ดึง รายการจอง
                PrepareHoldProcess()
            End If
        End If
    End Sub
    Private Sub btnPatronOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronOk.Click

        If txtPatroncode.Text <> "" Then
            ' The trimmed code is turned into an id; an unknown code gives an empty id, which
            ' PreparePatron reports as not found.
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
            Dim showholdcheck As Boolean = True 'ตัวแปรเช็คดึงข้อมูลจอง
            showholdcheck = PreparePatron(Patronid)
            If showholdcheck = True Then
                PrepareHoldProcess()
            End If
        End If
    End Sub

    Private Sub txtPatroncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown

        If txtPatroncode.Text <> "" Then

            If e.KeyCode = Keys.Enter Then
                ' Enter in a non-empty code box goes through the same path as the OK button.
                btnPatronOk_Click(sender, New System.EventArgs())

            End If
        End If

    End Sub

    Public Sub PrepareHoldProcess()
        ' A new Hold is bound to the current objPatron each time, so this must follow a
        ' PreparePatron call that returned True.
        objHold = New Hold(objPatron)

        showPatronHold()
        If txtBarcode.Text <> "" And txtBibID.Text <> "" Then

        ElseIf txtBarcode.Text <> "" Then
            If txtBarcode.Text <> "" Then '16/7/2553
                If MessageBox.Show(getMessage("คุณต้องการบันทึกการจอง ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                End If
            End If
        ElseIf txtBibID.Text <> "" Then
            If txtBibID.Text <> "" Then '16/7/2553
                If MessageBox.Show(getMessage("คุณต้องการบันทึกการจอง ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                End If
            End If

        End If
        ' Both entry boxes are enabled only here, after a patron is ready, and the cursor moves to
        ' the barcode box.
        txtBarcode.Enabled = True
        txtBibID.Enabled = True
        txtBarcode.Select()
    End Sub

    ''' <summary>
    ''' Returns True only when the patron exists, loads without error, is not deleted, and is either
    ''' not expired or renewed and reloaded; each False path stops before the location defaults are
    ''' set.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ' The form is cleared first, so a failed lookup never leaves the previous patron's details
        ' showing.
        ClearForm()
        Patronid = _Patronid
        If Patronid = "" Then
            lblresult.Text = getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If
        objPatron = New CirPatron(Patronid, True)
        ' A load error returns False without a message of its own.
        If objPatron.geterror <> "" Then
            Return False
        End If
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()
        ' Example: if patron A is linked and B is loaded, CirFormClear runs and then B is linked;
        ' loading A again changes nothing.
        If CirMod.LinkPatronID = "" Then
            CirMod.LinkPatronID = Patronid
        ElseIf CirMod.LinkPatronID <> Patronid Then
            CirMod.CirFormClear(Me)
            CirMod.LinkPatronID = Patronid
        End If
        'ตรวจสอบการลบ
        If objPatron.ISDeleted() Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", _
                                   objPatron.Patronname), _
                            "", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            ' Setting objPatron to Nothing makes any later barcode or bib entry stop at the
            ' patron-required message.
            btnClear_Click(Nothing, New System.EventArgs())
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If
        'ตรวจสอบการหมดอายุ
        If objPatron.ISExpired() Then
            Dim confirmRenew = MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbCrLf & _
                                                          "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", _
                                                          objPatron.Patronname), _
                                               "", _
                                               MessageBoxButtons.YesNo)

            ' After the renewal dialog the patron is loaded again from the same id, so the panel
            ' shows the renewed data; a load error there returns False.
            If confirmRenew = Windows.Forms.DialogResult.Yes Then
                'ให้ต่ออายุสมาชิก
                CirItfPatron.LoadRenewUser(objPatron.rPatronid)
                Dim patid = objPatron.rPatronid
                objPatron = New CirPatron(patid, True)
                If objPatron.geterror <> "" Then
                    'ต่ออายุไม่สำเร็จ
                    Return False
                End If
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
                'ถ้าไม่ยืนยันต่ออายุ ให้ clear form 13/2/2556
            Else
                ' Declining renewal clears the form just as a deleted patron does.
                btnClear_Click(Nothing, New System.EventArgs())
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False
            End If
        End If
        'ฝ่ายเทคนิค : ไม่ให้ location change
        If Not CBool(CirMod.IsContainPart("holddefaultitemLoc")) Then
            cbolocation.SelectedValue = CDec(objPatron.LocationID)
            cbolocationbib.SelectedValue = CDec(objPatron.LocationID)
        End If
        Return True
    End Function
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles _
            dgvItemHold.RowPrePaint, _
            dgvItemHoldLst.RowPrePaint, _
            dgvBibHoldLst.RowPrePaint, _
            dgvBibHold.RowPrePaint
        ' Keeps column 1 as a 1-based row number in all four grids, so row index 0 shows 1. The
        ' value is written only when it differs, so painting does not keep rewriting cells.
        Dim DGV As DataGridView = CType(sender, DataGridView)
        If Not Equals(DGV.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DGV.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub ChkCancelAfterdate_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCancelAfterdate.CheckStateChanged
        ' Both branches reset the date to the server date, so unchecking throws away any date that
        ' was picked and the checkbox only switches the picker on or off.
        If ChkCancelAfterdate.Checked = True Then
            'ให้แสดง date picker
            'ตั้งค่าวันที่เป็นวันปัจจุบัน
            DTPAfterDate.Value = dateserver
            DTPAfterDate.Enabled = True
        Else
            'ไม่ให้แสดง date picker
            'ตั้งค่าวันที่เป็นวันปัจจุบัน
            DTPAfterDate.Value = dateserver
            DTPAfterDate.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Same rule as the item tab: the date resets to the server date either way and only the
    ''' enabled state follows the checkbox.
    ''' </summary>
    Private Sub chkBibCancelafterdate_CheckStateChanged(sender As Object, e As EventArgs) Handles chkBibCancelafterdate.CheckStateChanged
        If chkBibCancelafterdate.Checked = True Then
            'ให้แสดง date picker
            'ตั้งค่าวันที่เป็นวันปัจจุบัน
            DTPAfterDatebib.Value = dateserver
            DTPAfterDatebib.Enabled = True
        Else
            'ไม่ให้แสดง date picker
            'ตั้งค่าวันที่เป็นวันปัจจุบัน
            DTPAfterDatebib.Value = dateserver
            DTPAfterDatebib.Enabled = False
        End If
    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                Dim ItemId = CirItem.GetItemID(txtBarcode.Text)
                ' An unknown barcode returns quietly, without a message and without clearing the
                ' box.
                If ItemId = "" Then
                    Return
                End If


                Dim itemObj = New CirItem(ItemId, True)

                ' The item is looked up before the patron check, so the box is cleared only after
                ' the lookup has run.
                If objPatron Is Nothing Then
                    MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
                    txtBarcode.Text = ""
                    txtPatroncode.Select()
                    Exit Sub
                End If

                'ฝ่ายเทคนิค : เพิ่ม location อัตโนมัติ
                If CirMod.IsContainPart("holddefaultitemLoc") Then
                    cbolocation.SelectedValue = CDec(itemObj.locationID)
                End If

                ' The policy is keyed on patron type, patron location, item class and item
                ' location; if getRule finds no limit for that combination, entry stops and the
                ' barcode is cleared.
                POHold = New HoldPolicy(objPatron.PatrontypeID, objPatron.LocationID, itemObj.itemclassID, itemObj.locationID)
                'ตรวจสอบสิทธิ์การจองทรัพยากร

                If Not POHold.getRule() Then
                    MessageBox.Show(getMessage("ไม่พบข้อมูลจำนวนที่สามารถจองได้สูงสุดของสมาชิกและทรัพยากรประเภทนี้"))
                    txtBarcode.Text = ""
                    txtBarcode.Select()
                    Exit Sub
                End If

                'ตรวจสอบสิทธิ์การจอง  
                Dim check As Boolean = False
                ' The shared Hold decides whether this patron may hold the item; on False the item
                ' tab is cleared through btnClearItem.
                check = objHold.PrepareHoldItem(itemObj.itemid, POHold)
                If check = True Then
                    txtItemName.Text = itemObj.title
                    txtItemClassHold.Text = itemObj.itemclassName

                    txtDateToday.Text = dateserver.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                    ' DateDiff gives server date minus pickup date in days, so a value of 0 or
                    ' less means the pickup date is today or later. Example: pickup on the 5th
                    ' with the server on the 3rd gives -2, and the date is shown; a past pickup
                    ' date leaves the box blank.
                    If DateDiff(DateInterval.Day, objHold.getbookdate, dateserver) <= 0 Then
                        txtDateGetBook.Text = objHold.getbookdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                    Else
                        txtDateGetBook.Text = ""
                    End If


                    'ประวัติการจอง
                    Dim dthold = Hold.getCurrentItemHold(itemObj.itemid)

                    ' The queue grid is rebuilt with the checkbox unticked and column 1 left blank
                    ' for RowPrePaint to number.
                    dgvItemHold.Rows.Clear()
                    For Each row As DataRow In dthold.Rows
                        dgvItemHold.Rows.Add(New Object() {False, "", row("itemid").ToString(), row("barcode").ToString(), row("name").ToString(), row("queueno").ToString()})
                    Next


                    If txtBarcode.Text <> "" And objPatron.rPatronid <> "" Then '16/7/2553
                        If MessageBox.Show(getMessage("คุณต้องการบันทึกการจอง ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The item tab is cleared after saving whatever SaveItemHold returns,
                            ' and the patron hold list is not refreshed on this path.
                            Dim savebookcheck As Boolean = SaveItemHold()
                            Me.btnClearItem.PerformClick()
                        End If
                    End If

                Else
                    Me.btnClearItem.PerformClick()
                End If

            End If
        End If
    End Sub
    Private Sub BtCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCopy.Click
        If txtBarcode.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุข้อมูลที่ต้องการดูรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only acts when objItem is set; the chosen barcode replaces the text, but no lookup runs
        ' until Enter is pressed.
        If Not IsNothing(objItem) Then
            Dim fitsCopy = New FrmCirItemCopy(objItem.BibID, txtBarcode.Text.Trim)
            If fitsCopy.ShowDialog() = DialogResult.OK Then
                txtBarcode.Text = fitsCopy.Selectedbarcode
            End If
        End If


    End Sub
    Private Sub txtBibID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBibID.KeyDown
        Try
            If txtBibID.Text <> "" Then
                If e.KeyCode = Keys.Enter Then
                    If objPatron Is Nothing Then
                        MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
                        txtBibID.Text = ""
                        txtPatroncode.Select()
                        Exit Sub
                    End If
                    Dim bib = New CirBib(txtBibID.Text.Trim)
                    If Not bib.IsBib Then
                        MessageBox.Show(getMessage("ไม่พบข้อมูลรหัสบรรณานุกรมที่ระบุ"))
                        txtBibID.Text = ""
                        txtBibID.Select()
                        Exit Sub
                    End If
                    ' A status id of "0" is treated as a deleted record.
                    If bib.bibstatusid = "0" Then
                        MessageBox.Show(getMessage("รหัสบรรณานุกรมที่ระบุถูกลบข้อมูลแล้ว"))
                        txtBibID.Text = ""
                        txtBibID.Select()
                        Exit Sub
                    End If
                    Dim dt As DataTable = bib.BibItem()
                    'หาประเภทวัสดุของทรัพยากรที่จอง
                    Dim itemclassid = dt.Rows(0)("itemclassid").ToString()
                    Dim itemclassname = dt.Rows(0)("itemclassname").ToString()


                    ' A title hold has no specific copy, so the library's configured location
                    ' stands in as the item location when looking up the policy.
                    POHold = New HoldPolicy(objPatron.PatrontypeID, objPatron.LocationID, itemclassid, BelsaVik.Library.LibConfig.LocationID)
                    'ตรวจสอบสิทธิ์การจอง
                    If Not POHold.getRule() Then
                        MessageBox.Show(getMessage("ไม่พบข้อมูลจำนวนที่สามารถจองได้สูงสุดของสมาชิกและทรัพยากรประเภทนี้ในฐานข้อมูล"))
                        txtBibID.Text = ""
                        txtBibID.Select()
                        Exit Sub
                    End If
                    Dim check As Boolean = False
                    ' On False the bib tab is cleared through btnClearBib and nothing is saved.
                    check = objHold.PrepareBibHold(bib.bibid, POHold)
                    If check = True Then
                        txtItemNameBib.Text = bib.title
                        txtItemClassBib.Text = bib.ItemclassName

                        txtDateTodayBib.Text = dateserver.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)

                        If DateDiff(DateInterval.Day, objHold.getbookdate, dateserver) <= 0 Then
                            txtDateGetbookBib.Text = objHold.getbookdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                        Else
                            txtDateGetbookBib.Text = ""
                        End If

                        txtCountBibBook.Text = bib.CountItem

                        ' The queue is read by the trimmed bib id, matching the id used to build
                        ' the CirBib above.
                        Dim dthold = Hold.getCurrentBibHoldQueue(txtBibID.Text.Trim)

                        dgvBibHold.Rows.Clear()
                        For Each row As DataRow In dthold.Rows
                            dgvBibHold.Rows.Add(New Object() {False, "", row("itemid").ToString(), row("barcode").ToString(), row("name").ToString(), row("queueno").ToString()})
                        Next

                        If txtBibID.Text <> "" And objPatron.rPatronid <> "" Then '16/7/2553
                            If MessageBox.Show(getMessage("คุณต้องการบันทึกการจอง ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' Unlike the item path, the patron hold list is refreshed only
                                ' when the save succeeds.
                                Dim savebookcheck As Boolean = SaveBibHold()
                                btnClearBib.PerformClick()
                                'refresh patron hold list
                                If savebookcheck Then
                                    showPatronHold()
                                End If
                            End If

                        End If
                    Else
                        btnClearBib.PerformClick()

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub cmdSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveItem.Click
        ' Without a policy, the Enter path runs instead, which checks rules and asks before
        ' saving; otherwise the last policy built is used directly.
        If IsNothing(POHold) Then
            txtBarcode_KeyDown(sender, New KeyEventArgs(Keys.Enter))
            Exit Sub
        End If
        SaveItemHold()

    End Sub
    Private Sub dgvItemHoldLst_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemHoldLst.CellClick
        ' Clicks on headers (index -1) are ignored before any cell values are read.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim itemid = dgvItemHoldLst.CurrentRow.Cells("ColItemHoldLstitemid").Value.ToString()
        Dim queueno = dgvItemHoldLst.CurrentRow.Cells("ColItemHoldLstqueueno").Value.ToString()
        Dim holdid = dgvItemHoldLst.CurrentRow.Cells("ColItemHoldLstholdid").Value.ToString()
        ' The action depends on the clicked column: the edit-queue column opens the edit dialog
        ' and the delete column cancels the hold.
        Dim colname = dgvItemHoldLst.Columns(e.ColumnIndex).Name

        If colname = dgvItemHoldLst.Columns.Item("ColitemholdLstEditQueue").Name Then
            'แก้ไขคิว
            Dim edit = New FrmCirEditHold(FrmCirEditHold.eHoldtype.itemHold, itemid, queueno)
            If edit.ShowDialog() = DialogResult.OK Then
                Dim queueNew = edit.QueueNew
                Dim edatefrom = edit.afterDate
                Dim editnote = edit.EditNote
                ' The edit applies to the hold id from the clicked row, moving it from its old
                ' queue number to the number chosen in the dialog.
                Dim ohold = New Hold(holdid)
                Dim resulttt = ohold.editQueue(queueNew, queueno, edatefrom, editnote)
                If resulttt = True Then
                    MessageBox.Show(getMessage("แก้ไขคิวทรัพยากร {0} สำเร็จ", dgvItemHoldLst.CurrentRow.Cells("ColitemholdLstBarcode").Value.ToString() & " " & dgvItemHoldLst.CurrentRow.Cells("ColitemholdLstTitle").Value.ToString()))
                    showPatronHold()
                End If
            End If
        ElseIf colname = dgvItemHoldLst.Columns.Item("ColitemholdLstDelete").Name Then
            Dim msg = ""
            ' The hold id is passed to String.Format, so it appears only if the message text has a
            ' placeholder for it.
            msg += String.Format(getMessage("ท่านต้องการยกเลิกการจอง ใช่หรือไม่"), holdid)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim ohold = New Hold
                Dim resulttt = ohold.CancelItemHold(holdid)
                If resulttt = True Then

                    ' The patron's last action is recorded only when the cancel succeeds.
                    CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Hold)

                End If
            End If
            ' The list is refreshed whether or not the cancel was confirmed or succeeded.
            showPatronHold()
        End If

    End Sub
    Private Sub cmdSaveBib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBib.Click
        ' Same fallback as the item save: with no policy the Enter path runs first.
        If IsNothing(POHold) Then
            txtBibID_KeyDown(sender, New KeyEventArgs(Keys.Enter))
            Exit Sub
        End If
        SaveBibHold()

    End Sub

    Private Sub tsbBibholdDelQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBibholdDelQ.Click
        ' The patron hold list is reloaded after the cancel so the cancelled title holds drop out
        ' of view.
        SaveCancelBibHold()
        showPatronHold()
    End Sub
End Class
