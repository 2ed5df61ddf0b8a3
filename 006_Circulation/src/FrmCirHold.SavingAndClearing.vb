' Manages a patron's holds on the circulation form: saving new item and title holds, editing queue
' positions, cancelling holds, changing pickup locations, reloading the patron's hold lists and
' resetting the form. Most actions follow the same order. They check the service hours with
' CirUtil.InTimeBorrow and require a loaded objPatron. Then they read the checked rows of a list
' grid, ask for confirmation, call a Hold method once per row, and finish with showPatronHold to
' rebuild both grids and the tab captions. The form-level fields Patronid, objPatron, POHold,
' objHold and objItem are shared by these routines, and the clear routines reset them. Caught
' errors are shown with a code built from "03", formid, a per-method number and "1".
Imports BelsaVik
Partial Public Class FrmCirHold
    Inherits _inheritForm
    Implements ItfCirculation

    ''' <summary>
    ''' For each checked item-hold row, this opens FrmCirEditHold with the item id and the current
    ''' queue number. On OK it passes the new queue, the date and the note to Hold.editQueue for
    ''' that row's hold id. Cancel on any dialog leaves the whole handler at once without calling
    ''' showPatronHold, so rows edited earlier stay as shown until the next reload.
    ''' </summary>
    Private Sub tsbItemholdEditQ_Click(sender As Object, e As EventArgs) Handles tsbItemholdEditQ.Click
        Try
            Dim rCoppybID As String
            Dim barcode As String
            Dim NewQueue As String

            Dim rowIds As String = ""
            Dim Title As String
            rCoppybID = ""
            Dim oldqueue As String
            Dim pid As String = Patronid
            Dim objEditHold As Hold

            Dim Lsthold As New List(Of String)
            'ตรวจสอบช่วงเวลาการให้บริการ
            If CirUtil.InTimeBorrow() = False Then
                txtBarcode.Select()
                MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                Exit Sub
            End If

            If objPatron Is Nothing Then 'ยังไม่ได้ระบุรหัสผู้จอง
                MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
                txtPatroncode.Select()
                Exit Sub
            End If

            If dgvItemHoldLst.Rows.Count = 0 Then
                MessageBox.Show(getMessage("ไม่มีรายการจองแบบเจาะจงรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim bibtitle As String = ""

            ' EndEdit commits a check box that is still in edit mode, so its Value reflects the
            ' user's last click before the check column is read.
            dgvItemHoldLst.EndEdit()
            For Each r As DataGridViewRow In dgvItemHoldLst.Rows
                If CBool(r.Cells("ColitemholdCheck").Value) = True Then
                    ' Item ids are collected only to count the selection for the guard and the
                    ' confirmation; the second loop reads each row again from the grid.
                    Lsthold.Add(r.Cells("ColitemholdLstitemid").Value.ToString)
                End If
            Next

            If Lsthold.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไขคิวจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' showPatronHold refills both grids, which also removes every check mark.
                showPatronHold()
                Exit Sub
            End If

            'Confirm Yes No
            Dim msg As String = ""
            msg = getMessage("ท่านต้องการแก้ไขคิวจอง {0} รายการ ใช่หรือไม่", Lsthold.Count)

            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                showPatronHold()
                Exit Sub
            End If

            ' Each row is read again here because an edit needs that row's hold id, barcode, title
            ' and old queue, not just the item id counted above.
            For Each r As DataGridViewRow In dgvItemHoldLst.Rows
                If CBool(r.Cells("ColitemholdCheck").Value) = True Then
                    rowIds = ""
                    rowIds = r.Cells("ColitemholdLstHoldid").Value.ToString
                    barcode = r.Cells("ColitemholdLstBarcode").Value.ToString
                    rCoppybID = ""
                    rCoppybID = r.Cells("ColitemholdLstitemid").Value.ToString
                    NewQueue = ""
                    Title = r.Cells("ColitemholdLstTitle").Value.ToString
                    oldqueue = r.Cells("ColitemholdLstQueueno").Value.ToString
                    pid = Patronid

                    ' A queue value of "0" is treated as not editable. For example, a checked row
                    ' with queue "0" only gets a message naming its title, and the loop moves on
                    ' to the next checked row.
                    If oldqueue = "0" Then
                        NewQueue = "0"
                        MessageBox.Show(getMessage("ไม่อนุญาตให้แก้ไขคิวรับรายการชื่อ") & Title.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Continue For
                    End If
                    Using frmEditQ As New FrmCirEditHold(FrmCirEditHold.eHoldtype.itemHold, rCoppybID, oldqueue)
                    Select Case frmEditQ.ShowDialog()
                        Case DialogResult.OK
                            NewQueue = frmEditQ.QueueNew
                            Dim afterdate As String = frmEditQ.afterDate
                            Dim EditNote As String = frmEditQ.EditNote
                            objEditHold = New Hold(rowIds)

                            ' A Hold is built from this row's hold id. A True result shows the
                            ' success message; a False result shows nothing and the loop
                            ' continues.
                            Dim IsEdit As Boolean = objEditHold.editQueue(NewQueue, oldqueue, afterdate, EditNote)
                            If IsEdit = True Then
                                MessageBox.Show(getMessage("แก้ไขคิวทรัพยากร {0} สำเร็จ", barcode & " " & Title))

                            End If

                        Case DialogResult.Cancel
                            Exit Sub
                        ' Retry only shows a message and goes on to the next checked row; the same
                        ' row is not offered again.
                        Case DialogResult.Retry
                            MsgBox(getMessage("ลองอีกครั้ง"))
                    End Select
                    End Using
                End If
            Next

            showPatronHold()
        Catch ex As Exception
            ' The message starts with "03.", then formid, then ".3.1", followed by the exception
            ' text. The 3 separates this handler from the 4 and 5 used by showPatronHold and
            ' SaveBibHold.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates to SaveCancelItemHold and ignores its Boolean result.
    ''' </summary>
    Private Sub tsbItemholdDelQ_Click(sender As Object, e As EventArgs) Handles tsbItemholdDelQ.Click
        SaveCancelItemHold()
    End Sub

    ''' <summary>
    ''' An empty bib id stops before FrmCirItemCopy opens. The OK branch has no statements, so the
    ''' dialog's result changes nothing on this form.
    ''' </summary>
    Private Sub btnBibCopy_Click(sender As Object, e As EventArgs) Handles btnBibCopy.Click
        If txtBibID.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุข้อมูลที่ต้องการดูรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtBibID.Select()
            Exit Sub
        End If
        Dim frmItemCopy = New FrmCirItemCopy(txtBibID.Text, "")
        If frmItemCopy.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Fetches the current item holds and bib holds for Patronid, clears and refills both list
    ''' grids, then writes the row counts into the three tab captions. The edit, cancel and
    ''' pickup-location routines read hold ids only from these grids, so each of them calls this
    ''' method after changing data.
    ''' </summary>
    Private Sub showPatronHold()
        Try
            Dim ptitem As New DataTable
            Dim ptbib As New DataTable
            ' Both tables are fetched before either grid is cleared, so an exception during
            ' fetching leaves the previous rows on screen.
            ptitem = Hold.GetCurrentPTItemHold(Patronid)
            ptbib = Hold.GetCurrentPTBibHold(Patronid)
            dgvItemHoldLst.Rows.Clear()
            dgvBibHoldLst.Rows.Clear()

            For Each r As DataRow In ptitem.Rows
                Dim dateafter As String = "-"
                ' For item holds the expiry date is shown only when Holdstatus is "1"; any other
                ' status keeps "-". Bib holds below show any non-empty expiry date.
                If r("expireholddate").ToString <> "" _
                AndAlso r("Holdstatus").ToString = "1" Then 'จอง
                    ' to_ShortDate converts the stored value before CDate parses it. The text is
                    ' formatted as day, abbreviated month and four-digit year in the current UI
                    ' culture.
                    dateafter = CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("expireholddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If
                ' Values are added by position, so their order must match the grid's column order:
                ' the check flag False, an empty cell, the item id and so on, then the edit and
                ' delete icons, and the hold id last. The edit and cancel routines later read
                ' these cells by column name.
                dgvItemHoldLst.Rows.Add(False, "", r("Itemid").ToString, r("Barcode").ToString, r("Callno").ToString, r("title").ToString,
                                        r("Itemclassname").ToString & "(" & r("collectionname").ToString & ")",
                                        CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("Holddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture),
                                       r("Holdstatusname").ToString, dateafter,
                                       CirUtil.GetLocationName(r("locationid").ToString), r("locationid").ToString, r("queueno").ToString,
                                       My.Resources.GridEdit16, My.Resources.GridDelete16, r("holdid").ToString)
            Next

            For Each r As DataRow In ptbib.Rows
                Dim dateafter As String = "-"
                If r("expireholddate").ToString <> "" Then 'จอง
                    dateafter = CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("expireholddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If

                dgvBibHoldLst.Rows.Add(False, "", r("Bibid").ToString, r("title").ToString,
                                        CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("Holddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture),
                                     r("holdstatusname").ToString, dateafter,
                                       CirUtil.GetLocationName(r("locationid").ToString), r("locationid").ToString, r("queueno").ToString,
                                       My.Resources.GridEdit16, My.Resources.GridDelete16, r("holdid").ToString)
            Next

            Dim msg As String = ""
            msg = "รายการจอง ({0})"

            ' The main tab shows the sum of both grids; for example, 2 item rows and 3 bib rows
            ' give a count of 5.
            tpHoldList.Text = getMessage(msg, dgvItemHoldLst.RowCount + dgvBibHoldLst.RowCount)
            tpHoldList.Refresh()
            tplstbibhold.Text = getMessage("จองแบบไม่เจาะจงรายการ ({0})", dgvBibHoldLst.RowCount)
            tplstitemhold.Text = getMessage("จองแบบเจาะจงรายการ ({0})", dgvItemHoldLst.RowCount)
            tplstbibhold.Refresh()
            tplstitemhold.Refresh()
            ' Clearing the selection leaves no row highlighted after the reload.
            dgvItemHoldLst.ClearSelection()
            dgvBibHoldLst.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the barcode to an item id and loads it. It then checks the patron, the optional
    ''' cancel date and the pickup location, and calls objHold.HoldItem with POHold. An unknown
    ''' barcode returns False with no message. There is no Try here, so exceptions reach the caller.
    ''' On success it clears the item panel, reloads the lists and calls CirFormRefresh.
    ''' </summary>
    Private Function SaveItemHold() As Boolean
        'ตรวจสอบช่วงเวลาการให้บริการ
        If CirUtil.InTimeBorrow() = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        'ตรวจสอบรหัสทรัพยากร
        Dim itemid As String = CirItem.GetItemID(txtBarcode.Text)
        If itemid = "" Then
            Return False
        End If
        ' The item is loaded before the patron check, so a missing patron is reported only after
        ' the barcode resolves.
        Dim objHoldItem As New CirItem(itemid, True)

        If objPatron Is Nothing Then 'ยังไม่ได้ระบุรหัสผู้จอง
            MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
            txtPatroncode.Select()
            Return False
        End If

        Dim canceldate As String = ""
        If ChkCancelAfterdate.Checked = True Then
            ' DateDiff(Day, chosen, dateserver) is positive when the chosen date is before the
            ' server date. For example, one day earlier gives 1 and is rejected, while the same
            ' day gives 0 and passes.
            If DateDiff(DateInterval.Day, DTPAfterDate.Value.Date, dateserver) > 0 Then
                MessageBox.Show(getMessage("กำหนดวันที่ยกเลิกรายการจองไม่ถูกต้อง กรุณาระบุใหม่อีกครั้ง"))
                Return False
            End If
            ' The date is stored as yyyyMMdd text; an empty string means no cancel date is sent.
            canceldate = DTPAfterDate.Value.Date.ToString("yyyyMMdd")

        End If

        ' A selected value of "0" is treated as no pickup location chosen.
        If cbolocation.SelectedValue.ToString = "0" Then
            MessageBox.Show("โปรดระบุสาขาที่รับทรัพยากร")
            cbolocation.Focus()
            Return False
        End If

        'บันทีก
        Dim IsHold As Boolean = objHold.HoldItem(objHoldItem.itemid, POHold, cbolocation.SelectedValue.ToString, canceldate)
        If IsHold = False Then
            MessageBox.Show(getMessage("บันทึกการจองไม่สำเร็จ"))
            Return False
        End If
        MessageBox.Show(getMessage("บันทึกการจองสำเร็จ"))

        ' PerformClick runs cmdClearItem_Click, which empties the barcode, item fields, date
        ' controls and entry grid.
        btnClearItem.PerformClick()
        showPatronHold()
        CirFormRefresh(Me)

        Return True
    End Function

    ''' <summary>
    ''' Collects the hold ids of the checked item-hold rows, asks for confirmation, then cancels
    ''' each one through its own Hold instance. It returns False only on the service-hours, patron
    ''' and empty-grid guards. When nothing is checked it also returns True, as it does after
    ''' cancelling, whatever the individual results were.
    ''' </summary>
    Private Function SaveCancelItemHold() As Boolean
        Dim LstCancelItemHold As New List(Of String)
        'ตรวจสอบช่วงเวลาการให้บริการ
        If CirUtil.InTimeBorrow() = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        If objPatron Is Nothing Then 'ยังไม่ได้ระบุรหัสผู้จอง
            MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
            txtPatroncode.Select()
            Return False
        End If

        If dgvItemHoldLst.Rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุรายการที่ต้องการยกเลิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        dgvItemHoldLst.EndEdit()
        For Each r As DataGridViewRow In dgvItemHoldLst.Rows
            If CBool(r.Cells("ColitemholdCheck").Value) = True Then
                LstCancelItemHold.Add(r.Cells("ColitemholdLstHoldid").Value.ToString)
            End If
        Next

        ' This path returns before showPatronHold, so the grid and its check marks stay as they
        ' are.
        If LstCancelItemHold.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการยกเลิกการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        'Confirm Yes No
        Dim msg As String = ""
        ' getMessage fills in the count before String.Format sees the text.
        msg += String.Format(getMessage("ท่านต้องการยกเลิกการจองจำนวน {0} รายการ ใช่หรือไม่", LstCancelItemHold.Count))
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each cancelHold As String In LstCancelItemHold
                Dim objhold As New Hold
                Dim IsCancel As Boolean = objhold.CancelItemHold(cancelHold)
                If IsCancel = True Then
                    ' Lastaction is recorded once per successful cancellation, so cancelling three
                    ' holds records it up to three times.
                    CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Hold)
                End If
            Next
        End If


        ' The lists are reloaded and the form refreshed even when the user answered No, which also
        ' clears the check marks.
        showPatronHold()
        CirFormRefresh(Me)

        Return True
    End Function

    ''' <summary>
    ''' Works like SaveItemHold but takes the bib id from txtBibID and validates it with
    ''' CirBib.IsBib. It does no "0" pickup-location check and passes cbolocationbib's value as it
    ''' is. The Try catches any exception, shows it with number 5, and the function then still
    ''' returns True.
    ''' </summary>
    Private Function SaveBibHold() As Boolean
        Try
            'ตรวจสอบช่วงเวลาการให้บริการ
            If CirUtil.InTimeBorrow() = False Then
                txtBarcode.Select()
                MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                Return False
            End If
            'ตรวจสอบรหัสทรัพยากร
            Dim bibid As String = txtBibID.Text.Trim
            If bibid = "" Then
                Return False
            End If
            ' The bib record is loaded before the patron check, so an unknown bib id is reported
            ' before a missing patron.
            Dim objBib As New CirBib(bibid)

            If objBib.IsBib = False Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลรหัสบรรณานุกรมที่ระบุ"))
                Return False
            End If

            If objPatron Is Nothing Then 'ยังไม่ได้ระบุรหัสผู้จอง
                MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
                txtPatroncode.Select()
                Return False
            End If

            Dim canceldate As String = ""

            ' The same cancel-date rule as for item holds: a date before dateserver is rejected,
            ' and the stored text is yyyyMMdd.
            If chkBibCancelafterdate.Checked = True Then
                If DateDiff(DateInterval.Day, DTPAfterDatebib.Value.Date, dateserver) > 0 Then
                    MessageBox.Show(getMessage("กำหนดวันที่ยกเลิกรายการจองไม่ถูกต้อง กรุณาระบุใหม่อีกครั้ง"))
                    Return False
                End If
                canceldate = DTPAfterDatebib.Value.Date.ToString("yyyyMMdd")
            End If


            'บันทีก
            Dim IsHold As Boolean = objHold.HoldBib(objBib.bibid, POHold, cbolocationbib.SelectedValue.ToString, canceldate)
            If IsHold = False Then
                MessageBox.Show(getMessage("บันทึกการจองไม่สำเร็จ"))
                Return False
            End If
            MessageBox.Show(getMessage("บันทึกการจองสำเร็จ"))
            btnClearBib.PerformClick()
            showPatronHold()
            CirFormRefresh(Me)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 5, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Collects the checked bib-hold rows, confirms, and calls CancelBibHold for each one with the
    ''' patron id. Its return values match SaveCancelItemHold. Unlike the item version, it reloads
    ''' the lists but does not call CirFormRefresh.
    ''' </summary>
    Private Function SaveCancelBibHold() As Boolean
        Dim LstCancelbibHold As New List(Of String)
        'ตรวจสอบช่วงเวลาการให้บริการ
        If CirUtil.InTimeBorrow() = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        If objPatron Is Nothing Then 'ยังไม่ได้ระบุรหัสผู้จอง
            MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"))
            txtPatroncode.Select()
            Return False
        End If

        If dgvBibHoldLst.Rows.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบรายการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        dgvBibHoldLst.EndEdit()
        For Each r As DataGridViewRow In dgvBibHoldLst.Rows
            If CBool(r.Cells("ColBibholdLstCheck").Value) = True Then
                ' The value collected comes from the bib column, not the hold id column, so each
                ' cancellation is identified by that value together with objPatron.rPatronid.
                LstCancelbibHold.Add(r.Cells("ColBibholdLstBib").Value.ToString)
            End If
        Next

        If LstCancelbibHold.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการยกเลิกการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        Dim msg As String = ""
        msg += String.Format(getMessage("ท่านต้องการยกเลิกการจองจำนวน {0} รายการ ใช่หรือไม่", LstCancelbibHold.Count))
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each cancelHold As String In LstCancelbibHold
                Dim objhold As New Hold()
                Dim IsCancel As Boolean = objhold.CancelBibHold(cancelHold, objPatron.rPatronid)
                If IsCancel = True Then
                    ' Lastaction is recorded once per successful cancellation, as in the item
                    ' version.
                    CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Hold)
                End If

            Next
        End If

        showPatronHold()

        Return True
    End Function

    ''' <summary>
    ''' Resets the patron state, the result label and LinkPatronID, then clears the patron panel and
    ''' grids through ClearData.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        objItem = New CirItem
        POHold = Nothing
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        lblresult.Text = ""
        LinkPatronID = ""
        ClearData()
    End Sub

    ''' <summary>
    ''' The public reset is the same as btnClear_Click except that LinkPatronID is left unchanged.
    ''' </summary>
    Public Sub ClearForm()
        objItem = New CirItem
        POHold = Nothing
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        lblresult.Text = ""
        ClearData()
    End Sub

    ''' <summary>
    ''' Empties the patron panel, sets the deposit label to "0" and blanks both patron id fields. It
    ''' then clears every grid, resets the tab captions, and empties both entry panels through their
    ''' clear buttons.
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
        rPatronid = ""
        ' With both id fields blank, later routines that read Patronid see no patron.
        Patronid = ""

        ClearDGV()
        ClearText()
        btnClearItem.PerformClick()
        btnClearBib.PerformClick()

    End Sub

    ''' <summary>
    ''' Clears both new-hold entry grids and both hold-list grids.
    ''' </summary>
    Private Sub ClearDGV()

        Me.dgvBibHold.Rows.Clear()
        Me.dgvBibHoldLst.Rows.Clear()
        Me.dgvItemHold.Rows.Clear()
        Me.dgvItemHoldLst.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Resets the captions to zero counts to match the emptied grids; showPatronHold writes the
    ''' real counts later.
    ''' </summary>
    Private Sub ClearText()
        Me.tpHoldList.Text = getMessage("รายการจอง (0)")
        Me.tplstitemhold.Text = getMessage("จองแบบเจาะจงรายการ (0)")
        Me.tplstbibhold.Text = getMessage("จองแบบไม่เจาะจงรายการ (0)")
    End Sub

    ''' <summary>
    ''' Empties the item-hold entry panel. Unchecking the cancel-after option also disables its date
    ''' picker.
    ''' </summary>
    Private Sub cmdClearItem_Click(sender As Object, e As EventArgs) Handles btnClearItem.Click
        txtBarcode.Text = ""
        txtItemName.Text = ""
        txtItemClassHold.Text = ""
        txtDateToday.Text = ""
        txtDateGetBook.Text = ""
        ChkCancelAfterdate.Checked = False
        DTPAfterDate.Enabled = False
        dgvItemHold.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The bib counterpart of the item clear; it also empties the copy count.
    ''' </summary>
    Private Sub btnClearBib_Click(sender As Object, e As EventArgs) Handles btnClearBib.Click
        txtBibID.Text = ""
        txtItemNameBib.Text = ""
        txtItemClassBib.Text = ""
        txtDateTodayBib.Text = ""
        txtDateGetbookBib.Text = ""
        txtCountBibBook.Text = ""
        chkBibCancelafterdate.Checked = False
        DTPAfterDatebib.Enabled = False

        dgvBibHold.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Clicks with an index of -1, such as header clicks, are ignored. A double-click on the
    ''' pickup-location column opens FrmCirItemholdEditLoc with dtlocation and the row's current
    ''' location id. On OK it calls EditPickupLocation for the row's hold id, records Lastaction if
    ''' that succeeds, and reloads the lists either way.
    ''' </summary>
    Private Sub dgvItemHoldLst_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemHoldLst.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        ' CurrentRow is the double-clicked row, so these ids belong to the row being edited.
        Dim olocationid As String = dgvItemHoldLst.CurrentRow.Cells("ColitemholdLstpickuplocationid").Value.ToString
        Dim holdid As String = dgvItemHoldLst.CurrentRow.Cells("ColItemHoldLstholdid").Value.ToString
        Dim colname As String = dgvItemHoldLst.Columns(e.ColumnIndex).Name

        Select Case colname
            ' Only the pickup-location column has a case; double-clicks on any other column do
            ' nothing.
            Case dgvItemHoldLst.Columns("ColitemholdLstpickuplocation").Name
                Dim dig As New FrmCirItemholdEditLoc(dtlocation, olocationid)
                If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim objhold As New Hold
                    Dim isEditLocation As Boolean = objhold.EditPickupLocation(holdid, dig.selectlocation)
                    If isEditLocation = True Then
                        CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Hold)
                    End If
                    showPatronHold()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' An empty id from the search means no patron was picked. Otherwise Patronid and the code box
    ''' are filled, and PrepareHoldProcess runs only when PreparePatron returns True.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim searchid As String = CirItfPatron.LoadSearchUser()
        If searchid <> "" Then
            Patronid = searchid
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)

            Dim complete As Boolean = True
            complete = PreparePatron(Patronid)
            If complete Then
                PrepareHoldProcess()

            End If
        End If
    End Sub

    ''' <summary>
    ''' The id returned by the catalogue search is used directly to load the item. The barcode,
    ''' title and item class are filled from it, and today's date comes from dateserver in the UI
    ''' culture.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSearchItem.LinkClicked
        Dim itemid As String = ""
        itemid = CirItfCat.LoadCatSearchItem()
        objItem = New CirItem(itemid, True)
        txtBarcode.Text = CirItem.GetItemBarcode(itemid)
        txtItemName.Text = objItem.title
        txtItemClassHold.Text = objItem.itemclassName
        txtDateToday.Text = dateserver.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
    End Sub

    ''' <summary>
    ''' An empty id means the search was closed without a choice. A valid bib fills txtBibID and
    ''' then calls txtBibID_KeyDown with Enter, so the same code runs as when a user types the id
    ''' and presses Enter.
    ''' </summary>
    Private Sub lnkSearchBib_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSearchBib.LinkClicked
        Dim bibid As String = ""
        bibid = CirItfCat.LoadCatSearchBib()
        If bibid = "" Then
            Return
        End If
        Dim objBib As New CirBib(bibid)
        If objBib.IsBib = True Then
            txtBibID.Text = bibid
            txtBibID_KeyDown(sender, New KeyEventArgs(Keys.Enter))
        Else
            MessageBox.Show(getMessage("ไม่พบข้อมูลเลขบรรณานุกรมที่ระบุ"))
        End If
    End Sub

    ''' <summary>
    ''' Reloads the patron first; the hold lists are refreshed only when PreparePatron returns True.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim complete As Boolean = True
        complete = PreparePatron(Patronid)
        If complete Then showPatronHold()
    End Sub

    ''' <summary>
    ''' The bib-list version of the pickup-location edit. It uses the same dialog and
    ''' Hold.EditPickupLocation call, but reads the bib grid's location and hold id columns.
    ''' </summary>
    Private Sub dgvBibHoldLst_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBibHoldLst.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim olocationid As String = dgvBibHoldLst.CurrentRow.Cells("ColBibholdLstHoldpickuplocationid").Value.ToString
        Dim holdid As String = dgvBibHoldLst.CurrentRow.Cells("ColBibholdLstHoldid").Value.ToString
        Dim colname As String = dgvBibHoldLst.Columns(e.ColumnIndex).Name

        Select Case colname
            Case dgvBibHoldLst.Columns("ColBibholdLstHoldpickuplocation").Name
                Dim dig As New FrmCirItemholdEditLoc(dtlocation, olocationid)
                If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim objhold As New Hold
                    Dim isEditLocation As Boolean = objhold.EditPickupLocation(holdid, dig.selectlocation)
                    If isEditLocation = True Then
                        CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Hold)
                    End If
                    showPatronHold()
                End If
        End Select
    End Sub
End Class
