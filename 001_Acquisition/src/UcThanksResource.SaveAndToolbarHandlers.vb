' Builds a donated-item record from whichever detail control sits in pnlDetail, saves it, and
' handles the toolbar, paging and material-type events around the item list. The selected value of
' cmbMatType drives two handlers that must agree. cmbMatType_SelectedValueChanged hosts UcCMPBook
' for type 1, UcCMPMap for type 4 and UcCMPMedia for types 3, 5, 6 and 7. tabSave_Click casts the
' hosted control back to that same type and sends it through Update_Book or Update_Media. After a
' save, import or clear, the list and detail area are rebuilt through Query_CMP,
' Load_ComplimentItem, ClearControl and Load_Detail. The editmode flag and the enabled state of
' tabSave and btnSelectUser are toggled together by tsbEditDetail_Click and tsbclear_Click.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Data
Imports LoadingForm.frmLoading

Partial Public Class UcThanksResource
    Inherits System.Windows.Forms.UserControl


#Region " Add Control "

#End Region

#Region "Process Control"

    Private Sub tabSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSave.Click

        ' Server date and time are read once before the branch, so CREATEDATE and CREATETIME come
        ' from the server clock rather than the local machine. The date uses the eight-digit
        ' yyyyMMdd form.
        Dim serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objClass.GetServerTime

        Dim retid As String = ""

        ' A material type must be selected: if SelectedValue is Nothing, the ToString call throws
        ' before any branch runs. A value outside 1 to 7 matches no Case and saves nothing.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1

                ' Inside tabSave_Click, this local objBook holds the data record. It shadows the
                ' class-level objBook that holds the hosted UcCMPBook control.
                Dim objBook As New AcqResourceType.Book

                ' Only UserControl children are read, and each is cast directly to UcCMPBook. This
                ' relies on the type-change handler having hosted the matching control, since any
                ' other UserControl would raise InvalidCastException. If the panel held several,
                ' the last one would win.
                For Each ctr As Windows.Forms.Control In pnlDetail.Controls
                    If TypeOf ctr Is UserControl Then
                        Dim uPanel As UcCMPBook = ctr
                        objBook.TITLE = objClass.ReTextToInsert(uPanel.txtBookTitle.Text)
                        objBook.AUTHOR = objClass.ReTextToInsert(uPanel.txtAuthor.Text)
                        objBook.ISBN = uPanel.txtISBN.Text
                        objBook.EDITION = uPanel.txtEdition.Text
                        objBook.UNIT = uPanel.txtUnit.Text
                        objBook.YEAR = uPanel.txtYear.Text
                        objBook.PUBLISHERID = uPanel.cmbPublisher.SelectedValue.ToString
                        objBook.VDID = uPanel.cmbDoner.SelectedValue.ToString
                        objBook.LANGCODE = uPanel.cmbLanguage.SelectedValue.ToString
                        objBook.PRIOID = uPanel.cmbPriority.SelectedValue.ToString

                        ' Commas and periods are stripped before Val, so "1,200" gives 1200 and
                        ' "2.5" gives 25. Val stops at the first non-digit, so "12abc" gives 12
                        ' and "abc" gives 0, which the quantity check below rejects.
                        objBook.QUANTITY = Val(Replace(Replace(uPanel.txtQuantity.Text, ",", ""), ".", ""))
                        objBook.REASON = uPanel.txtReason.Text
                        objBook.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                        objBook.MATTYPEID = cmbMatType.SelectedValue.ToString
                        objBook.OFFICERID = BelsaVik.Member.Users.UserID
                        ' memberid decides the patron: when empty, the patron is looked up from
                        ' the logged-in officer; otherwise the stored memberid is used as is.
                        If memberid = "" Then
                            'CMP ของตัวแม่ข่าย
                            objBook.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                            'CMP ของลูกข่าย
                        Else
                            objBook.PATRONID = memberid
                        End If
                        objBook.CREATEDATE = serverdate
                        objBook.CREATETIME = servertime

                        ' On a parallel site the origin is the configured organisation code.
                        ' Everywhere else it is the fixed code "CR".
                        If GlobalVar.isParallelSite Then '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                            objBook.ORIGIN = BelsaVik.Library.LibConfig.OrgCode '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                        Else
                            objBook.ORIGIN = "CR"
                        End If

                    End If
                Next

                ' Checks run in order: donor, then title, then quantity, then ISBN. Each Exit
                ' Select leaves the form untouched so the user can correct it. A donor value of
                ' "0" is treated as no donor chosen.
                If objBook.VDID = "0" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If


                If objBook.TITLE.Length = 0 Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If objBook.QUANTITY = 0 Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                ' Spaces are removed before verification, and the stored ISBN keeps that spaceless
                ' form even when the user chooses to continue. An empty ISBN skips verification
                ' entirely.
                If objBook.ISBN.Length > 0 Then
                    objBook.ISBN = Replace(objBook.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(objBook.ISBN) = False Then
                        ' Answering Yes falls through to the save with the unverified ISBN. Any
                        ' other answer abandons the save.
                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", objBook.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If

                Dim istatus As Boolean = False

                ' The wait cursor is set before the database call and reset on both the success
                ' path and after the If, so a failed save also restores it.
                Me.Cursor = Cursors.WaitCursor
                ' On success the refresh order matters. Query_CMP re-runs the list query,
                ' Load_ComplimentItem(0) shows the first page, Load_Doner reloads the donor list,
                ' ClearControl returns the detail area to view mode, and Load_Detail refills it.
                If Update_Book(objBook) Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ' This refresh passes "9999" as the fourth argument. The import handler passes
                    ' the officer's location in that position instead.
                    Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default

            ' Types 3, 5, 6 and 7 share UcCMPMedia and Update_Media. The fields match the book
            ' branch plus MEDIATYPE and SYSTEMREQUIRE.
            Case 3, 5, 6, 7

                Dim objMedia As New AcqResourceType.Media

                For Each ctr As Windows.Forms.Control In pnlDetail.Controls
                    If TypeOf ctr Is UserControl Then
                        Dim uPanel As UcCMPMedia = ctr
                        objMedia.TITLE = objClass.ReTextToInsert(uPanel.txtBookTitle.Text)
                        objMedia.AUTHOR = objClass.ReTextToInsert(uPanel.txtAuthor.Text)
                        objMedia.ISBN = uPanel.txtISBN.Text
                        objMedia.EDITION = uPanel.txtEdition.Text
                        objMedia.UNIT = uPanel.txtUnit.Text
                        objMedia.YEAR = uPanel.txtYear.Text
                        objMedia.PUBLISHERID = uPanel.cmbPublisher.SelectedValue.ToString
                        objMedia.VDID = uPanel.cmbDoner.SelectedValue.ToString
                        objMedia.LANGCODE = uPanel.cmbLanguage.SelectedValue.ToString
                        objMedia.PRIOID = uPanel.cmbPriority.SelectedValue.ToString

                        objMedia.QUANTITY = Val(Replace(Replace(uPanel.txtQuantity.Text, ",", ""), ".", ""))
                        objMedia.REASON = uPanel.txtReason.Text
                        objMedia.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                        objMedia.MATTYPEID = cmbMatType.SelectedValue.ToString
                        objMedia.OFFICERID = BelsaVik.Member.Users.UserID
                        If memberid = "" Then
                            'CMP ของตัวแม่ข่าย
                            objMedia.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                            'CMP ของลูกข่าย
                        Else
                            objMedia.PATRONID = memberid
                        End If
                        objMedia.CREATEDATE = serverdate
                        objMedia.CREATETIME = servertime
                        ' The media subtype comes from the control's own combo, separate from the
                        ' material type in cmbMatType.
                        objMedia.MEDIATYPE = uPanel.cmbType.SelectedValue.ToString
                        objMedia.SYSTEMREQUIRE = uPanel.txtSystem.Text


                        If GlobalVar.isParallelSite Then '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                            objMedia.ORIGIN = BelsaVik.Library.LibConfig.OrgCode '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                        Else
                            objMedia.ORIGIN = "CR"
                        End If
                    End If
                Next

                If objMedia.VDID = "0" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If


                If objMedia.TITLE.Length = 0 Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If objMedia.QUANTITY = 0 Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If objMedia.ISBN.Length > 0 Then
                    objMedia.ISBN = Replace(objMedia.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(objMedia.ISBN) = False Then
                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", objMedia.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If

                Dim istatus As Boolean = False

                Me.Cursor = Cursors.WaitCursor
                If Update_Media(objMedia) Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default

            ' Type 4 reads from UcCMPMap but fills the same Media record and saves through
            ' Update_Media, so maps are stored like other media. Only the missing-title message
            ' differs.
            Case 4
                Dim objMedia As New AcqResourceType.Media

                For Each ctr As Windows.Forms.Control In pnlDetail.Controls
                    If TypeOf ctr Is UserControl Then
                        ' The direct cast needs UcCMPMap to be hosted, which the type-change
                        ' handler does for value "4".
                        Dim uPanel As UcCMPMap = ctr
                        objMedia.TITLE = objClass.ReTextToInsert(uPanel.txtBookTitle.Text)
                        objMedia.AUTHOR = objClass.ReTextToInsert(uPanel.txtAuthor.Text)
                        objMedia.ISBN = uPanel.txtISBN.Text
                        objMedia.EDITION = uPanel.txtEdition.Text
                        objMedia.UNIT = uPanel.txtUnit.Text
                        objMedia.YEAR = uPanel.txtYear.Text
                        objMedia.PUBLISHERID = uPanel.cmbPublisher.SelectedValue.ToString
                        objMedia.VDID = uPanel.cmbDoner.SelectedValue.ToString
                        objMedia.LANGCODE = uPanel.cmbLanguage.SelectedValue.ToString
                        objMedia.PRIOID = uPanel.cmbPriority.SelectedValue.ToString

                        objMedia.QUANTITY = Val(Replace(Replace(uPanel.txtQuantity.Text, ",", ""), ".", ""))
                        objMedia.REASON = uPanel.txtReason.Text
                        objMedia.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                        objMedia.MATTYPEID = cmbMatType.SelectedValue.ToString
                        objMedia.OFFICERID = BelsaVik.Member.Users.UserID
                        If memberid = "" Then
                            'CMP ของตัวแม่ข่าย
                            objMedia.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                            'CMP ของลูกข่าย
                        Else
                            objMedia.PATRONID = memberid
                        End If
                        objMedia.CREATEDATE = serverdate
                        objMedia.CREATETIME = servertime
                        objMedia.MEDIATYPE = uPanel.cmbType.SelectedValue.ToString
                        objMedia.SYSTEMREQUIRE = uPanel.txtSystem.Text

                        If GlobalVar.isParallelSite Then '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                            objMedia.ORIGIN = BelsaVik.Library.LibConfig.OrgCode '---เพิ่มวิธีการจัดเก็บ รพ.คู่ขนาน
                        Else
                            objMedia.ORIGIN = "CR"
                        End If
                    End If
                Next

                If objMedia.VDID = "0" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If


                If objMedia.TITLE.Length = 0 Then
                    ' This message key asks for a map title rather than the general title used by
                    ' the other branches.
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุชื่อแผนที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If objMedia.QUANTITY = 0 Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If objMedia.ISBN.Length > 0 Then
                    objMedia.ISBN = Replace(objMedia.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(objMedia.ISBN) = False Then
                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", objMedia.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If

                Dim istatus As Boolean = False

                Me.Cursor = Cursors.WaitCursor
                If Update_Media(objMedia) Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' Leaving edit mode disables saving and patron selection, then redraws the detail area in view
    ''' mode from the current selection.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        ClearControl(GlobalVar.EditMode.View)
        Load_Detail()
    End Sub
#End Region

    ''' <summary>
    ''' The import dialog is told to import donated items.
    ''' </summary>
    Private Sub tsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        Dim oForm As New DlgImportItem(DlgImportItem.ImportType.thanks)

        Dim result As DialogResult
        ' The result is captured before Dispose, so reading it afterwards is unaffected by
        ' disposal.
        result = oForm.ShowDialog()
        oForm.Dispose()
        If result = Windows.Forms.DialogResult.OK Then
            ' After a confirmed import, the list is re-queried for the officer's location and
            ' reset to the first page.
            Query_CMP(status, SGTYPE, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", 999, "")
            Load_ComplimentItem(0)
        End If
    End Sub

    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        ' An empty grid exits before the wait cursor is set, so the cursor needs no reset on that
        ' path.
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim dt As DataTable = objClass.CreateDatatableForExport("cmp")

        ' Rows are copied from CMPDT rather than from the grid. Values are added by position, so
        ' their order must match the column layout that CreateDatatableForExport builds for "cmp".
        For Each dr As DataRow In CMPDT.Rows
            dt.Rows.Add(dr("itemTitle").ToString, dr("sgISBN").ToString, dr("sgedition").ToString, dr("sgyear").ToString, dr("VDNAME").ToString, dr("langcode").ToString, dr("sgquantity").ToString, dr("sgrepeatnote").ToString, dr("usersuggest").ToString)
        Next

        ' The export form receives the filled table.
        Dim oFrmExport As New FrmExportItem(dt)

        Dim result As DialogResult
        result = oFrmExport.ShowDialog
        oFrmExport.Dispose()
        If result = Windows.Forms.DialogResult.OK Then

        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            ' Only Enter triggers paging.
            Case Keys.Enter
                Dim page As Integer
                ' Non-numeric text is ignored without a message.
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' The box holds a 1-based page number and Load_ComplimentItem takes a 0-based
                ' index. Entering "3" loads index 2, and "0" or "-5" is clamped to index 0.
                Load_ComplimentItem(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default


        End Select
    End Sub

    Private Sub pnSave_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnSave.Paint

    End Sub

    ''' <summary>
    ''' Keystroke filter for the page box. Control characters 0 to 31, such as Backspace and Enter,
    ''' pass through, as do digits 48 to 57 and 127. Every other character, for example "a" (97), is
    ''' swallowed by setting Handled. Ctrl+V arrives as control character 22 and passes, so pasted
    ''' text can still be non-numeric, which is why the Enter handler parses with TryParse.
    ''' </summary>
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then Exit Sub
        If KeyAscii >= 48 AndAlso KeyAscii <= 57 Then Exit Sub
        Select Case KeyAscii
            Case Is = 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' editmode is set to True even when the grid is empty. The controls are only enabled and the
    ''' detail panel opened when at least one row exists.
    ''' </summary>
    Private Sub tsbEditDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditDetail.Click
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then
        Else
            btnSelectUser.Enabled = True
            tabSave.Enabled = True
            ' Expanding Panel2 makes the detail editor visible before it is cleared into edit mode
            ' and filled.
            SplitContainer1.Panel2Collapsed = False
            ClearControl(GlobalVar.EditMode.Edit)
            Load_Detail()
        End If

    End Sub

    ''' <summary>
    ''' Each change of material type replaces the hosted detail control with a new one built in
    ''' "view" mode. The old instance of the same kind is disposed first. objBook, objMap and
    ''' objMedia here are class-level control fields, unlike the same-named locals in tabSave_Click.
    ''' </summary>
    Private Sub cmbMatType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            Select Case cmbMatType.SelectedValue.ToString
                Case "1"


                    Try
                        ' The panel is cleared before Dispose so the control being disposed is
                        ' no longer hosted. This happens on every change, so only the new
                        ' control remains in the panel.
                        pnlDetail.Controls.Clear()
                        If Not objBook Is Nothing Then
                            objBook.Dispose()
                        End If
                        objBook = New UcCMPBook("view")
                        ' The panel takes the new control's designed size before the control is
                        ' docked to fill it.
                        pnlDetail.Size = objBook.Size
                        pnlDetail.Controls.Add(objBook)
                        objBook.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try

                ' Maps get their own control; tabSave_Click's type-4 branch expects exactly this
                ' type.
                Case "4"
                    Try
                        pnlDetail.Controls.Clear()
                        If Not objMap Is Nothing Then
                            objMap.Dispose()
                        End If
                        objMap = New UcCMPMap("view")

                        pnlDetail.Size = objMap.Size
                        pnlDetail.Controls.Add(objMap)
                        objMap.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try

                ' These four types share one media control, matching the combined Case in
                ' tabSave_Click.
                Case "3", "5", "6", "7"

                    Try
                        pnlDetail.Controls.Clear()
                        If Not objMedia Is Nothing Then
                            objMedia.Dispose()
                        End If
                        objMedia = New UcCMPMedia("view")
                        pnlDetail.Size = objMedia.Size
                        pnlDetail.Controls.Add(objMedia)
                        objMedia.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try

            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
