' Budget lookup, list paging, form reset and the save path for the acquisition selection form, all
' working on shared form-level state such as editmode, BudgetID, memberid, pageNo and the ids of
' the item being edited. Load_Budget reads a unit's budget row, and the two budget combo handlers
' copy its name, code and formatted balances into text boxes. tabSave_Click picks a path by the
' material type combo, reads the user control in pnlDetail into a Book or Media record, validates
' it, runs a repeat check through objSuggestion and updates the item through objResource. After a
' successful save it clears the form, re-queries the item list and reloads its first page, the
' same reload that the page-size combo triggers.
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Library
Imports BelsaVik.Member
Partial Public Class FrmSelectAcq
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    ''' <summary>
    ''' Joins unit policy rows to their units and returns name, code, balance and temporary balance,
    ''' plus unitid and budgetid taken through subqueries that yield the id when the referenced row
    ''' exists and null otherwise. An empty unitid returns every unit's row; otherwise the value
    ''' goes through CLng and is appended, so "12" adds " and u.unitid= 12". On any error, including
    ''' a non-numeric id failing in CLng, a warning prefixed with a dotted code built from formID is
    ''' shown and the still-empty table is returned, which callers treat as no data.
    ''' </summary>
    Private Function Load_Budget(ByVal unitid As String) As DataTable
        Dim dt As New DataTable
        Dim objDB As New DbExecute
        Try
            strSQL = "select u.unitnamethai,u.unitcode"
            strSQL &= ",uc.balance,uc.balancetemp"
            strSQL &= ",(select unitid from lib_acqunit where unitid=uc.unitid) as unitid"
            strSQL &= ",(select budgetid from lib_acqbudget where budgetid=uc.budgetid) as budgetid"
            strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u"
            strSQL &= " where uc.unitid=u.unitid"
            If unitid <> "" Then strSQL &= " and u.unitid= " & CLng(unitid)
            dt = objDB.GetRows(strSQL, New SQLParam() {})
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return dt
    End Function 'Load_Budget

    ''' <summary>
    ''' Refreshes the budget text boxes from the selected budget combo value, using only the first
    ''' returned row; when Load_Budget returns no rows the boxes keep whatever text they had before.
    ''' </summary>
    Private Sub cmbBudget_SelectionChangeCommitted(sender As Object, e As EventArgs)

        Dim dt As New DataTable

        dt = Load_Budget(cmbBudget.SelectedValue.ToString)
        Dim dv As DataView
        'หน่วยเก็บ บัดเจท

        If dt.Rows.Count > 0 Then
            dv = New DataView(dt)
            txtBName.Text = dv.Item(0)("unitnamethai").ToString
            txtBCode.Text = dv.Item(0)("unitcode").ToString
            ' Balances are converted with CDbl and shown with two decimals and thousand
            ' separators, so 1234.5 appears as "1,234.50".
            txtBBalance.Text = CDbl(dv.Item(0)("balance").ToString).ToString("#,##0.00")
            txtBBalanceTemp.Text = CDbl(dv.Item(0)("balancetemp").ToString).ToString("#,##0.00")
        End If

    End Sub 'cmbBudget_SelectionChangeCommitted

    ''' <summary>
    ''' Performs the same refresh as the selection handler, but only when Enter is pressed, with a
    ''' wait cursor shown during the lookup; every other key is ignored.
    ''' </summary>
    Private Sub cmbBudget_KeyDown(sender As Object, e As KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Dim dt As New DataTable

                dt = Load_Budget(cmbBudget.SelectedValue.ToString)
                Dim dv As DataView
                'หน่วยเก็บ บัดเจท
                If dt.Rows.Count > 0 Then
                    dv = New DataView(dt)
                    txtBName.Text = dv.Item(0)("unitnamethai").ToString
                    txtBCode.Text = dv.Item(0)("unitcode").ToString
                    txtBBalance.Text = CDbl(dv.Item(0)("balance").ToString).ToString("#,##0.00")
                    txtBBalanceTemp.Text = CDbl(dv.Item(0)("balancetemp").ToString).ToString("#,##0.00")
                End If

                Me.Cursor = Cursors.Default

        End Select

    End Sub 'cmbBudget_KeyDown

    ''' <summary>
    ''' A new page size restarts the list at page 0 and reloads it; while the grid is empty nothing
    ''' is queried.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListNum.SelectedIndexChanged

        If dgvSuggestion.RowCount = 0 Then Exit Sub

        pageNo = 0
        Load_ACQITEM(pageNo)

    End Sub 'cmbListNum_SelectedIndexChanged

    ''' <summary>
    ''' Leaves edit mode and disables the save tab and the user and budget selectors before clearing
    ''' the controls to view mode and reloading the detail area.
    ''' </summary>
    Private Sub tsbclear_Click(sender As Object, e As EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        btnSelectBudget.Enabled = False
        ClearControl(GlobalVar.EditMode.View)
        Load_Detail()

    End Sub 'tsbclear_Click

    Private Sub tabSave_Click(sender As Object, e As EventArgs) Handles tabSave.Click

        ' The server date (yyyyMMdd) and time are read once before any branch, so every field
        ' saved in this click shares one timestamp.
        Dim serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objClass.GetServerTime()

        Dim tbxctr As Control

        Dim newmsg As String = ""

        ' The material type value selects the record type and the user control expected in
        ' pnlDetail: 1 fills a Book from UcBook, 3, 5, 6 and 7 fill a Media from UcComputerFile,
        ' and 4 fills a Media from UcMap; any other value saves nothing.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1 'Book
                Dim book As New AcqResourceType.Book
                ' Every user control in the panel is read and the record fields are overwritten in
                ' turn, so with more than one the last control's values are saved; controls that
                ' are not user controls are skipped.
                For Each tbxctr In pnlDetail.Controls
                    If TypeOf tbxctr Is UserControl Then

                        Dim newctr As UcBook 'A user control class in class library that can be used
                        'in other projects as new class must be implements this class library

                        newctr = tbxctr
                        ' Title and author pass through objClass.ReTextToInsert before storage,
                        ' while ISBN, edition, unit and year are taken as typed.
                        book.TITLE = objClass.ReTextToInsert(newctr.txtBookTitle.Text)
                        book.AUTHOR = objClass.ReTextToInsert(newctr.txtAuthor.Text)
                        book.ISBN = newctr.txtISBN.Text
                        book.EDITION = newctr.txtEdition.Text
                        book.UNIT = newctr.txtUnit.Text
                        book.YEAR = newctr.txtYear.Text
                        ' Thousand separators are removed from both prices so that CDbl reads
                        ' "1,250.00" as 1250.
                        book.PRICE = Replace(newctr.txtPrice.Text, ",", "")
                        book.NETPRICE = Replace(newctr.txtNetprice.Text, ",", "")
                        ' A zero net price is replaced by the cover price, so price 300 with net 0
                        ' becomes net 300, gives a discount of 0.00 and passes the later price
                        ' check.
                        If CDbl(book.NETPRICE) = 0 Then book.NETPRICE = book.PRICE
                        If CDbl(book.PRICE) <> 0 And CDbl(book.NETPRICE) <> 0 Then
                            ' The discount is a percentage of the cover price. For example, price
                            ' 250.00 and net 200.00 give (250 - 200) / 250 * 100 = 20.00. It is
                            ' computed only when neither value is zero.
                            book.DISCOUNT = (((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE)) * 100).ToString("###0.00")
                        Else
                            ' Reached when the cover price is zero, since a zero net was already
                            ' replaced above; this keeps the division from running with a zero
                            ' divisor.
                            book.DISCOUNT = "0.00"
                        End If

                        ' Publisher and language keep the combo values as strings, while priority
                        ' is converted to Integer.
                        book.PUBLISHERID = newctr.cmbPublisher.SelectedValue.ToString
                        book.LANGCODE = newctr.cmbLanguage.SelectedValue.ToString
                        book.PRIOID = CInt(newctr.cmbPriority.SelectedValue.ToString)
                        ' Both commas and dots are stripped from the quantity, so "1,000" becomes
                        ' "1000" and "2.5" becomes "25".
                        book.QUANTITY = Replace(Replace(newctr.txtQuantity.Text, ",", ""), ".", "")
                        book.REASON = newctr.txtReason.Text
                        ' The location comes from the library configuration, not from any control
                        ' on the form.
                        book.LOCATIONID = CInt(LibConfig.LocationID)

                        book.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                        ' UPID carries the budget chosen for the form, or an empty string when
                        ' none was chosen.
                        If BudgetID = "" Then
                            book.UPID = ""
                        Else
                            book.UPID = BudgetID
                        End If
                        book.CRTYPEID = Me._CRTYPEID


                        ' The officer is always the logged-in user; the patron is the selected
                        ' member, or, when none is selected, the member id looked up from that
                        ' user's officer id.
                        book.OFFICERID = Users.UserID
                        If memberid = "" Then
                            book.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                        Else
                            book.PATRONID = memberid
                        End If
                        book.CREATEDATE = serverdate
                        book.CREATETIME = servertime
                        ' On a parallel site the origin is the configured organisation code;
                        ' otherwise it is the fixed value "CR".
                        If GlobalVar.isParallelSite Then
                            book.ORIGIN = LibConfig.OrgCode
                        Else
                            book.ORIGIN = "CR"
                        End If
                    End If


                Next
                ' Checks run in a fixed order and stop at the first failure with a message and
                ' nothing saved: title, author, ISBN, cover price not below net, year, then
                ' quantity.
                If book.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If book.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If book.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Price 100 with net 120 is rejected here; a net entered as 0 never fails because
                ' it already equals the price.
                If CDbl(book.PRICE) < CDbl(book.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If book.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If book.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Spaces are removed before verification and the stripped ISBN is the one saved;
                ' when Verify fails, Yes continues with the save and No leaves the click without
                ' saving.
                If book.ISBN.Length > 0 Then
                    book.ISBN = Replace(book.ISBN, " ", "")
                    If Not ISBN_ISSN.Verify(book.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", book.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim repeatnote As String = ""
                Dim isrepeat As Boolean = False
                ' CheckRepeat compares title, author, ISBN, year and edition; the repeat note,
                ' matched bib ids and repeat status are then read from objSuggestion's fields, so
                ' they are only valid after this call.
                repeatnote = objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
                book.REPEATNOTE = objSuggestion._RepeatNote
                book.BIBID = objSuggestion._BIBID
                book.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    ' The repeat status is stored as 1 for a repeat and 0 otherwise.
                    book.REPEATFLAG = 1
                Else
                    book.REPEATFLAG = 0
                End If
                ' The record is sent with the form-level ACQBIBID, ACQITEMID and curQTY; on True
                ' the user sees a confirmation, edit mode ends, the controls clear, Query_AcqItem
                ' runs for the user's location and page 0 reloads, while on False the entries stay
                ' in place.
                If objResource.Update_Book(book, ACQBIBID, ACQITEMID, curQTY) = True Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                    Load_ACQITEM(0)

                End If
                ' The cursor is restored whether or not the update succeeded.
                Me.Cursor = Cursors.Default
            ' Follows the same sequence as the book case, adding media type and system
            ' requirements, and saves through Update_Media.
            Case 3, 5, 6, 7
                Dim media As New AcqResourceType.Media
                For Each tbxctr In pnlDetail.Controls
                    If TypeOf tbxctr Is UserControl Then

                        Dim newctr As UcComputerFile 'A user control class in class library that can be used
                        'in other projects as new class must be implements this class library

                        newctr = tbxctr
                        media.TITLE = objClass.ReTextToInsert(newctr.txtBookTitle.Text)
                        media.AUTHOR = objClass.ReTextToInsert(newctr.txtAuthor.Text)
                        media.ISBN = newctr.txtISBN.Text
                        media.EDITION = newctr.txtEdition.Text
                        media.UNIT = newctr.txtUnit.Text
                        media.YEAR = newctr.txtYear.Text
                        media.PRICE = Replace(newctr.txtPrice.Text, ",", "")
                        media.NETPRICE = Replace(newctr.txtNetprice.Text, ",", "")
                        ' Media type is converted to Integer from the type combo, while system
                        ' requirements are kept as plain text.
                        media.MEDIATYPE = CInt(newctr.cmbType.SelectedValue.ToString)
                        media.SYSTEMREQUIRE = newctr.txtSystem.Text

                        ' Uses the same zero-net rule and discount formula as the book case: price
                        ' 400 with net 300 gives (400 - 300) / 400 * 100 = 25.00.
                        If CDbl(media.NETPRICE) = 0 Then media.NETPRICE = media.PRICE
                        If CDbl(media.PRICE) <> 0 And CDbl(media.NETPRICE) <> 0 Then
                            media.DISCOUNT = (((CDbl(media.PRICE) - CDbl(media.NETPRICE)) / CDbl(media.PRICE)) * 100).ToString("###0.00")
                        Else
                            media.DISCOUNT = "0.00"
                        End If


                        media.PUBLISHERID = newctr.cmbPublisher.SelectedValue.ToString
                        media.LANGCODE = newctr.cmbLanguage.SelectedValue.ToString
                        media.PRIOID = CInt(newctr.cmbPriority.SelectedValue.ToString)
                        ' Quantity loses commas and dots in the same way as for books.
                        media.QUANTITY = Replace(Replace(newctr.txtQuantity.Text, ",", ""), ".", "")
                        media.REASON = newctr.txtReason.Text
                        media.LOCATIONID = CInt(LibConfig.LocationID)

                        media.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                        If BudgetID = "" Then
                            media.UPID = ""
                        Else
                            media.UPID = BudgetID
                        End If
                        media.CRTYPEID = Me._CRTYPEID


                        media.OFFICERID = Users.UserID
                        If memberid = "" Then
                            media.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                        Else
                            media.PATRONID = memberid
                        End If
                        media.CREATEDATE = serverdate
                        media.CREATETIME = servertime
                        If GlobalVar.isParallelSite Then
                            media.ORIGIN = LibConfig.OrgCode
                        Else
                            media.ORIGIN = "CR"
                        End If
                    End If


                Next
                ' Validation follows the same order as the book case, stopping at the first
                ' missing or inconsistent value.
                If media.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If CDbl(media.PRICE) < CDbl(media.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If media.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If media.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.ISBN.Length > 0 Then
                    media.ISBN = Replace(media.ISBN, " ", "")
                    ' An ISBN that fails verification can still be saved if the user answers Yes.
                    If Not ISBN_ISSN.Verify(media.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", media.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim repeatnote As String = ""
                Dim isrepeat As Boolean = False
                ' As in the book case, the repeat results are read from objSuggestion's fields
                ' right after this call.
                repeatnote = objSuggestion.CheckRepeat(media.TITLE, media.AUTHOR, media.ISBN, media.YEAR, media.EDITION, "")
                media.REPEATNOTE = objSuggestion._RepeatNote
                media.BIBID = objSuggestion._BIBID
                media.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    media.REPEATFLAG = 1
                Else
                    media.REPEATFLAG = 0
                End If
                ' A successful media update clears the form and reloads the item list from page 0,
                ' as for books.
                If objResource.Update_Media(media, ACQBIBID, ACQITEMID, curQTY) = True Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                    Load_ACQITEM(0)


                End If
                Me.Cursor = Cursors.Default
            ' Map entries are read from UcMap but use the same Media record, rules and
            ' Update_Media call as the 3, 5, 6, 7 case.
            Case 4 'Map
                Dim media As New AcqResourceType.Media
                For Each tbxctr In pnlDetail.Controls
                    If TypeOf tbxctr Is UserControl Then

                        Dim newctr As UcMap 'A user control class in class library that can be used
                        'in other projects as new class must be implements this class library

                        newctr = tbxctr
                        media.TITLE = objClass.ReTextToInsert(newctr.txtBookTitle.Text)
                        media.AUTHOR = objClass.ReTextToInsert(newctr.txtAuthor.Text)
                        media.ISBN = newctr.txtISBN.Text
                        media.EDITION = newctr.txtEdition.Text
                        media.UNIT = newctr.txtUnit.Text
                        media.YEAR = newctr.txtYear.Text
                        media.PRICE = Replace(newctr.txtPrice.Text, ",", "")
                        media.NETPRICE = Replace(newctr.txtNetprice.Text, ",", "")
                        media.MEDIATYPE = CInt(newctr.cmbType.SelectedValue.ToString)
                        media.SYSTEMREQUIRE = newctr.txtSystem.Text

                        ' Same zero-net replacement and percentage discount as the other branches.
                        If CDbl(media.NETPRICE) = 0 Then media.NETPRICE = media.PRICE
                        If CDbl(media.PRICE) <> 0 And CDbl(media.NETPRICE) <> 0 Then
                            media.DISCOUNT = (((CDbl(media.PRICE) - CDbl(media.NETPRICE)) / CDbl(media.PRICE)) * 100).ToString("###0.00")
                        Else
                            media.DISCOUNT = "0.00"
                        End If

                        media.PUBLISHERID = newctr.cmbPublisher.SelectedValue.ToString
                        media.LANGCODE = newctr.cmbLanguage.SelectedValue.ToString
                        media.PRIOID = CInt(newctr.cmbPriority.SelectedValue.ToString)
                        media.QUANTITY = Replace(Replace(newctr.txtQuantity.Text, ",", ""), ".", "")
                        media.REASON = newctr.txtReason.Text
                        media.LOCATIONID = CInt(LibConfig.LocationID)

                        media.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                        If BudgetID = "" Then
                            media.UPID = ""
                        Else
                            media.UPID = BudgetID
                        End If
                        media.CRTYPEID = Me._CRTYPEID


                        media.OFFICERID = Users.UserID
                        If memberid = "" Then
                            media.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                        Else
                            media.PATRONID = memberid
                        End If
                        media.CREATEDATE = serverdate
                        media.CREATETIME = servertime
                        If GlobalVar.isParallelSite Then
                            media.ORIGIN = LibConfig.OrgCode
                        Else
                            media.ORIGIN = "CR"
                        End If
                    End If


                Next
                ' Only the title and author prompts differ from the other branches; the remaining
                ' checks and their order are the same.
                If media.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อแผนที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้เขียน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If CDbl(media.PRICE) < CDbl(media.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If media.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If media.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If media.ISBN.Length > 0 Then
                    media.ISBN = Replace(media.ISBN, " ", "")
                    ' The map branch also strips spaces before verifying, and lets the user
                    ' continue past a failed check.
                    If Not ISBN_ISSN.Verify(media.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", media.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Dim repeatnote As String = ""
                Dim isrepeat As Boolean = False
                ' Repeat detection uses the same five fields, with results taken from
                ' objSuggestion afterwards.
                repeatnote = objSuggestion.CheckRepeat(media.TITLE, media.AUTHOR, media.ISBN, media.YEAR, media.EDITION, "")
                media.REPEATNOTE = objSuggestion._RepeatNote
                media.BIBID = objSuggestion._BIBID
                media.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    media.REPEATFLAG = 1
                Else
                    media.REPEATFLAG = 0
                End If
                ' On success the map entry is cleared and the list reloads from its first page;
                ' the cursor is reset below either way.
                If objResource.Update_Media(media, ACQBIBID, ACQITEMID, curQTY) = True Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                    Load_ACQITEM(0)


                End If
                Me.Cursor = Cursors.Default
        End Select

    End Sub 'tabSave_Click


End Class 'FrmSelectAcq
