' Saves an edited acquisition suggestion, enters edit mode, and picks a budget for it.
' tabSave_Click reads the user control inside pnlDetail, choosing the control type by the material
' type in cmbMatType: a book record for 1, a map control for 4, and a computer-file control for 3,
' 5, 6 and 7, the last two both filling a Media record. It then validates the fields, confirms an
' ISBN that fails verification, and runs a repeat check whose results it reads back from
' objSuggestion's fields. Finally it updates the suggestion identified by SGID and refreshes the
' list. The form-level fields editmode, BudgetID, UserID and SGID tie the handlers together:
' tsEdit_Click enables tabSave, and btnSelectBudget_Click sets the BudgetID that becomes UPID on
' save.
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.Member

Partial Public Class FrmSuggestion
    Inherits BelsaVik._inheritForm

    Private Sub tabSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSave.Click

        ' Server date and time are read once, before the branches, so the record's CREATEDATE and
        ' CREATETIME come from the same save action whichever material type is chosen.
        Dim dtCreateDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim strTime As String = objClass.GetServerTime()
        Dim pUID As String = ""

        ' The material type decides which control type pnlDetail's child is cast to, so the shown
        ' detail control must match it or DirectCast throws. A value outside 1, 3, 4, 5, 6 and 7
        ' has no Case, and the click then saves nothing.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                'Printed

                Dim mAcq As New AcqResourceType.Book
                ' Only UserControl children are read. Each matching child overwrites the same mAcq
                ' fields, so with more than one the last one's values are kept.
                For Each pnl As Control In pnlDetail.Controls
                    If TypeOf pnl Is UserControl Then
                        With DirectCast(pnl, UcBook)
                            ' Title and author go through objClass.ReTextToInsert before storage,
                            ' while ISBN, edition, unit and year are copied from the text boxes
                            ' unchanged.
                            mAcq.TITLE = objClass.ReTextToInsert(.txtBookTitle.Text)
                            mAcq.AUTHOR = objClass.ReTextToInsert(.txtAuthor.Text)
                            mAcq.ISBN = .txtISBN.Text
                            mAcq.EDITION = .txtEdition.Text
                            mAcq.UNIT = .txtUnit.Text
                            mAcq.YEAR = .txtYear.Text
                            ' Thousands separators are removed so Val and CDbl can read the
                            ' amount, for example "1,250.00" becomes "1250.00".
                            mAcq.PRICE = Replace(.txtPrice.Text, ",", "")
                            mAcq.NETPRICE = Replace(.txtNetprice.Text, ",", "")
                            ' An empty or zero net price falls back to the cover price, which
                            ' makes the discount below come out as 0.00.
                            If Val(mAcq.NETPRICE) = 0 Then mAcq.NETPRICE = mAcq.PRICE
                            ' This compares the amounts by value, so a zero or empty amount
                            ' takes the 0.00 branch.
                            If Val(mAcq.PRICE) <> 0 And Val(mAcq.NETPRICE) <> 0 Then
                                ' Discount is the percentage off the cover price. For price 500
                                ' and net 400 it is (500 - 400) / 500 * 100 = 20, stored as
                                ' "20.00"; for 12.5 the "###0.00" format gives "12.50".
                                mAcq.DISCOUNT = (((CDbl(mAcq.PRICE) - CDbl(mAcq.NETPRICE)) / CDbl(mAcq.PRICE)) * 100).ToString("###0.00")
                            Else
                                mAcq.DISCOUNT = "0.00"
                            End If
                            mAcq.PUBLISHERID = .cmbPublisher.SelectedValue.ToString

                            ' With no language selected, SelectedValue is Nothing and ToString
                            ' throws. The catch moves focus to the combo, warns, and leaves
                            ' without saving.
                            Try
                                mAcq.LANGCODE = .cmbLanguage.SelectedValue.ToString
                            Catch ex As Exception
                                .cmbLanguage.Focus()
                                MessageBox.Show(getMessage("โปรดระบุภาษาของเนื้อหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End Try
                            mAcq.PRIOID = CInt(.cmbPriority.SelectedValue.ToString)
                            ' The quantity counts as missing when nothing is left after commas and
                            ' dots are removed. In that case the box is focused and the save
                            ' stops.
                            If Replace(Replace(.txtQuantity.Text, ",", ""), ".", "") = "" Then
                                .txtQuantity.Focus()
                                MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            ' Both separators are stripped before the integer conversion, so
                            ' "1,200" is stored as 1200.
                            mAcq.QUANTITY = CInt(Replace(Replace(.txtQuantity.Text, ",", ""), ".", ""))
                            mAcq.REASON = .txtReason.Text
                            mAcq.LOCATIONID = CInt(LibConfig.LocationID)
                            mAcq.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            ' An empty BudgetID means no budget was picked through
                            ' btnSelectBudget_Click, and UPID is stored as 0. Otherwise the picked
                            ' id is converted to an integer.
                            If BudgetID = "" Then
                                mAcq.UPID = 0
                            Else
                                mAcq.UPID = CInt(BudgetID)
                            End If
                            mAcq.CRTYPEID = _CRTYPEID
                            mAcq.OFFICERID = Users.UserID
                            ' Without a selected user, the patron is the member id that objClass
                            ' finds for the signed-in officer. The officer id itself is always
                            ' stored in OFFICERID.
                            If UserID = "" Then
                                mAcq.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                mAcq.PATRONID = UserID
                            End If
                            mAcq.CREATEDATE = dtCreateDate
                            mAcq.CREATETIME = strTime
                            ' On a parallel site the origin is the configured organisation code;
                            ' elsewhere it is the fixed "CR".
                            If isParallelSite Then
                                mAcq.ORIGIN = LibConfig.OrgCode
                            Else
                                mAcq.ORIGIN = "CR"
                            End If
                        End With
                    End If

                Next


                ' These checks run after the control has been read, in this order: title, author,
                ' ISBN, price against net price, year, quantity. The first failing check shows a
                ' warning and ends the handler, so later problems are reported on the next
                ' attempt.
                If mAcq.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf CDbl(mAcq.PRICE) < CDbl(mAcq.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If mAcq.ISBN.Length > 0 Then
                    ' Spaces are removed before verification, and the stripped form is what gets
                    ' saved.
                    mAcq.ISBN = Replace(mAcq.ISBN, " ", "")
                    If Not ISBN_ISSN.Verify(mAcq.ISBN) Then
                        ' An ISBN that ISBN_ISSN.Verify rejects is shown in the message through
                        ' the {0} placeholder. Answering Yes keeps the entered value and
                        ' continues; any other answer ends the save.
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", {mAcq.ISBN}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                ' The wait cursor covers the repeat check and the update, and is put back after
                ' the update whether it returned True or False.
                Me.Cursor = Cursors.WaitCursor
                Dim RepeatNote As String = ""
                Dim isRepeat As Boolean = False
                ' CheckRepeat compares title, author, ISBN, year and edition, with an empty last
                ' argument. The note, bibliographic ids and repeat state are read from
                ' objSuggestion's fields afterwards, so these reads must follow this call.
                RepeatNote = objSuggestion.CheckRepeat(mAcq.TITLE, mAcq.AUTHOR, mAcq.ISBN, mAcq.YEAR, mAcq.EDITION, "")
                mAcq.REPEATNOTE = objSuggestion._RepeatNote
                mAcq.BIBID = objSuggestion._BIBID
                mAcq.RACQBIBID = objSuggestion._ACQBIBID
                ' The repeat state is stored as an integer flag, 1 for a repeat and 0 otherwise.
                If objSuggestion._isRepeat Then
                    mAcq.REPEATFLAG = 1
                Else
                    mAcq.REPEATFLAG = 0
                End If
                ' The record updates the existing suggestion identified by SGID. On failure
                ' nothing is shown here, and the form stays in edit mode with its entered values.
                If objResource.UpdateSuggestionBook(mAcq, SGID) Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ' After a successful save, edit mode is switched off and the controls are set
                    ' to view mode before the list is queried again.
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    ' The list is queried again with the officer's location and the same fixed
                    ' arguments used in every branch, then Load_Suggestion(0) is called.
                    Call Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999")
                    Load_Suggestion(0)
                End If
                Me.Cursor = Cursors.Default
            ' Type 4 reads a UcMap but fills a Media record. Besides the book fields it carries
            ' the media type and system requirement, and it is saved through
            ' UpdateSuggestionMedia.
            Case 4
                Dim mAcq As New AcqResourceType.Media
                For Each pnl As Control In pnlDetail.Controls
                    If TypeOf pnl Is UserControl Then
                        With DirectCast(pnl, UcMap)
                            mAcq.TITLE = objClass.ReTextToInsert(.txtBookTitle.Text)
                            mAcq.AUTHOR = objClass.ReTextToInsert(.txtAuthor.Text)
                            mAcq.ISBN = .txtISBN.Text
                            mAcq.EDITION = .txtEdition.Text
                            mAcq.UNIT = .txtUnit.Text
                            mAcq.YEAR = .txtYear.Text
                            mAcq.PRICE = Replace(.txtPrice.Text, ",", "")
                            mAcq.NETPRICE = Replace(.txtNetprice.Text, ",", "")
                            ' The media type is converted with CInt straight from the combo's
                            ' selected value, before the net-price fallback and discount are
                            ' computed.
                            mAcq.MEDIATYPE = CInt(.cmbType.SelectedValue.ToString)
                            mAcq.SYSTEMREQUIRE = .txtSystem.Text
                            If Val(mAcq.NETPRICE) = 0 Then mAcq.NETPRICE = mAcq.PRICE
                            If Val(mAcq.PRICE) <> 0 And Val(mAcq.NETPRICE) <> 0 Then
                                mAcq.DISCOUNT = (((CDbl(mAcq.PRICE) - CDbl(mAcq.NETPRICE)) / CDbl(mAcq.PRICE)) * 100).ToString("###0.00")
                            Else
                                mAcq.DISCOUNT = "0.00"
                            End If
                            mAcq.PUBLISHERID = .cmbPublisher.SelectedValue.ToString

                            Try
                                mAcq.LANGCODE = .cmbLanguage.SelectedValue.ToString
                            Catch ex As Exception
                                .cmbLanguage.Focus()
                                MessageBox.Show(getMessage("โปรดระบุภาษาของเนื้อหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End Try
                            mAcq.PRIOID = CInt(.cmbPriority.SelectedValue.ToString)
                            If Replace(Replace(.txtQuantity.Text, ",", ""), ".", "") = "" Then
                                .txtQuantity.Focus()
                                MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            mAcq.QUANTITY = CInt(Replace(Replace(.txtQuantity.Text, ",", ""), ".", ""))
                            mAcq.REASON = .txtReason.Text
                            mAcq.LOCATIONID = CInt(LibConfig.LocationID)
                            mAcq.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            If BudgetID = "" Then
                                mAcq.UPID = 0
                            Else
                                mAcq.UPID = CInt(BudgetID)
                            End If
                            mAcq.CRTYPEID = _CRTYPEID
                            mAcq.OFFICERID = Users.UserID
                            If UserID = "" Then
                                mAcq.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                mAcq.PATRONID = UserID
                            End If

                            mAcq.CREATEDATE = dtCreateDate
                            mAcq.CREATETIME = strTime
                            If isParallelSite Then
                                mAcq.ORIGIN = LibConfig.OrgCode
                            Else
                                mAcq.ORIGIN = "CR"
                            End If
                        End With
                    End If

                Next


                If mAcq.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf CDbl(mAcq.PRICE) < CDbl(mAcq.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If mAcq.ISBN.Length > 0 Then
                    mAcq.ISBN = Replace(mAcq.ISBN, " ", "")
                    If Not ISBN_ISSN.Verify(mAcq.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", {mAcq.ISBN}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim RepeatNote As String = ""
                Dim isRepeat As Boolean = False
                RepeatNote = objSuggestion.CheckRepeat(mAcq.TITLE, mAcq.AUTHOR, mAcq.ISBN, mAcq.YEAR, mAcq.EDITION, "")
                mAcq.REPEATNOTE = objSuggestion._RepeatNote
                mAcq.BIBID = objSuggestion._BIBID
                mAcq.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    mAcq.REPEATFLAG = 1
                Else
                    mAcq.REPEATFLAG = 0
                End If
                ' Media records go to UpdateSuggestionMedia, keyed by the same SGID as books.
                If objResource.UpdateSuggestionMedia(mAcq, SGID) Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999")
                    Load_Suggestion(0)
                End If
                Me.Cursor = Cursors.Default
            ' Types 3, 5, 6 and 7 share the UcComputerFile control and the same Media save path as
            ' type 4. They differ only in the control type that is cast.
            Case 3, 5, 6, 7
                Dim mAcq As New AcqResourceType.Media
                For Each pnl As Control In pnlDetail.Controls
                    If TypeOf pnl Is UserControl Then
                        With DirectCast(pnl, UcComputerFile)
                            mAcq.TITLE = objClass.ReTextToInsert(.txtBookTitle.Text)
                            mAcq.AUTHOR = objClass.ReTextToInsert(.txtAuthor.Text)
                            mAcq.ISBN = .txtISBN.Text
                            mAcq.EDITION = .txtEdition.Text
                            mAcq.UNIT = .txtUnit.Text
                            mAcq.YEAR = .txtYear.Text
                            mAcq.PRICE = Replace(.txtPrice.Text, ",", "")
                            mAcq.NETPRICE = Replace(.txtNetprice.Text, ",", "")
                            ' As in the map branch, cmbType supplies MEDIATYPE and txtSystem
                            ' supplies SYSTEMREQUIRE.
                            mAcq.MEDIATYPE = CInt(.cmbType.SelectedValue.ToString)
                            mAcq.SYSTEMREQUIRE = .txtSystem.Text
                            If Val(mAcq.NETPRICE) = 0 Then mAcq.NETPRICE = mAcq.PRICE
                            If Val(mAcq.PRICE) <> 0 And Val(mAcq.NETPRICE) <> 0 Then
                                mAcq.DISCOUNT = (((CDbl(mAcq.PRICE) - CDbl(mAcq.NETPRICE)) / CDbl(mAcq.PRICE)) * 100).ToString("###0.00")
                            Else
                                mAcq.DISCOUNT = "0.00"
                            End If
                            mAcq.PUBLISHERID = .cmbPublisher.SelectedValue.ToString

                            Try
                                mAcq.LANGCODE = .cmbLanguage.SelectedValue.ToString
                            Catch ex As Exception
                                .cmbLanguage.Focus()
                                MessageBox.Show(getMessage("โปรดระบุภาษาของเนื้อหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End Try
                            mAcq.PRIOID = CInt(.cmbPriority.SelectedValue.ToString)
                            If Replace(Replace(.txtQuantity.Text, ",", ""), ".", "") = "" Then
                                .txtQuantity.Focus()
                                MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            mAcq.QUANTITY = CInt(Replace(Replace(.txtQuantity.Text, ",", ""), ".", ""))
                            mAcq.REASON = .txtReason.Text
                            mAcq.LOCATIONID = CInt(LibConfig.LocationID)
                            mAcq.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            If BudgetID = "" Then
                                mAcq.UPID = 0
                            Else
                                mAcq.UPID = CInt(BudgetID)
                            End If
                            mAcq.CRTYPEID = _CRTYPEID
                            mAcq.OFFICERID = Users.UserID
                            If UserID = "" Then
                                mAcq.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                mAcq.PATRONID = UserID
                            End If

                            mAcq.CREATEDATE = dtCreateDate
                            mAcq.CREATETIME = strTime
                            If isParallelSite Then
                                mAcq.ORIGIN = LibConfig.OrgCode
                            Else
                                mAcq.ORIGIN = "CR"
                            End If
                        End With
                    End If

                Next


                If mAcq.TITLE = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.AUTHOR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.ISBN = "" Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf CDbl(mAcq.PRICE) < CDbl(mAcq.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.YEAR = "" Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                ElseIf mAcq.QUANTITY.ToString = "" Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If mAcq.ISBN.Length > 0 Then
                    mAcq.ISBN = Replace(mAcq.ISBN, " ", "")
                    If Not ISBN_ISSN.Verify(mAcq.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", {mAcq.ISBN}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim RepeatNote As String = ""
                Dim isRepeat As Boolean = False
                RepeatNote = objSuggestion.CheckRepeat(mAcq.TITLE, mAcq.AUTHOR, mAcq.ISBN, mAcq.YEAR, mAcq.EDITION, "")
                mAcq.REPEATNOTE = objSuggestion._RepeatNote
                mAcq.BIBID = objSuggestion._BIBID
                mAcq.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    mAcq.REPEATFLAG = 1
                Else
                    mAcq.REPEATFLAG = 0
                End If
                ' On success this branch resets the form and reloads the list the same way as the
                ' other two branches.
                If objResource.UpdateSuggestionMedia(mAcq, SGID) Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Call Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999")
                    Load_Suggestion(0)
                End If
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' Entering edit mode is what enables tabSave, the only route here to tabSave_Click and its
    ''' update by SGID.
    ''' </summary>
    Private Sub tsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsEdit.Click
        editmode = True
        ' With an empty grid nothing is enabled and the detail panel stays as it is, though
        ' editmode has already been set to True.
        If dgvSuggestion.Rows.Count = 0 Then
        Else
            btnSelectUser.Enabled = True
            btnSelectBudget.Enabled = True
            tabSave.Enabled = True
            ' Expanding Panel2 shows the detail area holding the user control that tabSave_Click
            ' reads. Clearing for edit happens before Load_Detail fills it.
            SplitContainer1.Panel2Collapsed = False
            ClearControl(GlobalVar.EditMode.Edit)
            Load_Detail()
        End If
    End Sub

    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click
        ' Any exception raised inside this block ends the handler with no message. Text boxes
        ' assigned before the failing line keep their new values.
        Try
            ' The dialog is given the current budget year from objPolicy, and the Using block
            ' disposes it however the block is left.
            Using Dialog As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear(), False)

            ' Only OK changes anything. Cancelling keeps the previous BudgetID and budget text.
            If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' BudgetID is kept as a string and turned into UPID with CInt when the suggestion
                ' is saved.
                BudgetID = Dialog._UPID
                txtBName.Text = Dialog._NameTH & " " & Dialog._Year
                txtBCode.Text = Dialog._Code
                ' Amounts are shown with thousands separators and two decimals, for example
                ' 12345.5 becomes "12,345.50".
                txtBAmount.Text = CDbl(Dialog._Amount).ToString("#,##0.00")
                txtBBalance.Text = CDbl(Dialog._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(Dialog._BalanceTemp).ToString("#,##0.00")
            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
