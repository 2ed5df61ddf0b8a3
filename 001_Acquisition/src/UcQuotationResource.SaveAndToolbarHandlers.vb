' Saves and edits entries on a quotation resource list, and handles the toolbar and search actions
' around that list: saving an edited book or media entry, marking selected items as not to be
' purchased, choosing a budget, entering edit mode, exporting, starting a quotation request, and
' searching. These handlers share the control's state. BudgetID is set by the budget dialog and
' later copied into each saved record. ModeSearch and currentKey are set by the search handlers
' and read by the cell painter to highlight matches. List and SGIDList are filled from the grid
' selection by Select_ACQITEMIDList before the not-purchase and quotation dialogs open. Whenever
' the grid is refreshed, Query_AcqItem runs first and Load_ACQITEM then shows a page of its
' result.
Imports System.Data.OleDb
Imports Acquisition.AcqResourceType
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcQuotationResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds a Book or Media record from the detail panel's sub-control, checks it, runs a
    ''' duplicate check, and writes it through objResource. Any failed check shows a message and
    ''' leaves the handler before anything is written.
    ''' </summary>
    Private Sub tabSave_Click(sender As System.Object, e As System.EventArgs)
        ' The date and time are read from the server once, before the branch, so CREATEDATE and
        ' CREATETIME in this save come from the same call pair.
        Dim DDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim DTime As String = objClass.GetServerTime
        Dim provider As String = ""

        ' The material type combo's value chooses the branch. A value that does not parse as an
        ' integer makes CInt throw.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1 'หนังสือ    
                Dim book As New Book
                ' Fields are read from each UserControl in pnlDetail, which is cast to UcBook. If
                ' the panel held more than one UserControl, the values of the last one would be
                ' kept.
                For Each uc As Control In pnlDetail.Controls
                    If TypeOf (uc) Is UserControl Then
                        Dim bookuc As UcBook = uc
                        ' Only the title and the author go through ReTextToInsert. The other text
                        ' fields are stored as typed, apart from the comma and dot stripping
                        ' below.
                        book.TITLE = objClass.ReTextToInsert(bookuc.txtBookTitle.Text)
                        book.AUTHOR = objClass.ReTextToInsert(bookuc.txtAuthor.Text)
                        book.ISBN = bookuc.txtISBN.Text
                        book.EDITION = bookuc.txtEdition.Text
                        book.UNIT = bookuc.txtUnit.Text
                        book.YEAR = bookuc.txtYear.Text
                        book.PRICE = Replace(bookuc.txtPrice.Text, ",", "")
                        book.NETPRICE = Replace(bookuc.txtNetprice.Text, ",", "")
                        ' A net price of zero falls back to the cover price. For example, price
                        ' 350.00 and net 0 is saved with a net price of 350.00 and a discount of
                        ' 0.00.
                        If CDbl(book.NETPRICE) = 0 Then
                            book.NETPRICE = book.PRICE
                        End If
                        ' Both prices are compared as text against the literal "0.00". Otherwise
                        ' the discount is a percentage of the cover price: price 200.00 and net
                        ' 150.00 give (200-150)/200*100 = "25.00".
                        If book.PRICE <> "0.00" And book.NETPRICE <> "0.00" Then
                            book.DISCOUNT = (((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE)) * 100).ToString("###0.00")
                        Else
                            book.DISCOUNT = "0.00"
                        End If
                        book.PUBLISHERID = bookuc.cmbPublisher.SelectedValue.ToString
                        book.LANGCODE = bookuc.cmbLanguage.SelectedValue.ToString
                        book.PRIOID = bookuc.cmbPriority.SelectedValue.ToString
                        ' Commas and dots are both removed, so "1,000" becomes "1000", and "2.5"
                        ' becomes "25".
                        book.QUANTITY = Replace(Replace(bookuc.txtQuantity.Text, ",", ""), ".", "")
                        book.REASON = bookuc.txtReason.Text

                        book.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                        book.MATTYPEID = cmbMatType.SelectedValue.ToString
                        ' A BudgetID of Nothing also equals "" in VB, so UPID is stored as ""
                        ' rather than Nothing when no budget was chosen.
                        If BudgetID = "" Then
                            book.UPID = ""
                        Else
                            book.UPID = BudgetID
                        End If
                        book.CRTYPEID = _CRTYPEID
                        book.OFFICERID = BelsaVik.Member.Users.UserID

                        ' When no suggesting user was picked, the patron is looked up from the
                        ' logged-in officer's ID.
                        If UserID = "" Then
                            book.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                        Else
                            book.PATRONID = UserID
                        End If
                        book.CREATEDATE = DDate
                        book.CREATETIME = DTime
                        ' Parallel sites stamp their own org code as ORIGIN. All other sites stamp
                        ' "CR".
                        If isParallelSite Then book.ORIGIN = BelsaVik.Library.LibConfig.OrgCode Else book.ORIGIN = "CR"
                    End If
                Next
                ' The checks run in order: title, author, ISBN present, cover price not below net
                ' price, year, quantity. The first one that fails stops the save.
                If book.TITLE = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If book.AUTHOR = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If book.ISBN = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' This rejects, for example, a cover price of 100.00 with a net price of 120.00.
                ' Because net falls back to price when it is zero, equal values pass.
                If CDbl(book.PRICE) < CDbl(book.NETPRICE) Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If book.YEAR = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If book.QUANTITY.ToString = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' The ISBN is already known to be non-empty here. Spaces are removed before
                ' verification, and the cleaned value is the one that gets stored. If the check
                ' fails, answering Yes continues the save with that ISBN and No stops it.
                If book.ISBN.Length > 0 Then
                    book.ISBN = Replace(book.ISBN, " ", "")
                    If Not BelsaVik.ISBN_ISSN.Verify(book.ISBN) Then
                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", book.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim recs As String = ""

                Dim isrepeat As Boolean = False

                ' The duplicate check is given title, author, ISBN, year and edition. Its results
                ' are then read from objSuggestion's fields into REPEATNOTE, BIBID and RACQBIBID.
                recs = objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
                book.REPEATNOTE = objSuggestion._RepeatNote
                book.BIBID = objSuggestion._BIBID
                book.RACQBIBID = objSuggestion._ACQBIBID
                ' REPEATFLAG is stored as 1 when the duplicate check found a match and 0
                ' otherwise.
                If objSuggestion._isRepeat Then
                    book.REPEATFLAG = 1
                Else
                    book.REPEATFLAG = 0
                End If
                ' Call Update_book Function
                If objResource.Update_Book(book, ACQBIBID, ACQITEMID, 0) Then
                    ' Reached only when Update_Book returns True; the call passes the current
                    ' ACQBIBID, ACQITEMID and 0. When it returns False, no message appears and the
                    ' control stays in edit mode.
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ' After a successful save, the detail area returns to view mode and the list
                    ' is queried again with the same fixed arguments used elsewhere in this file,
                    ' then shown from page 0.
                    ClearControl(GlobalVar.EditMode.View)
                    Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
                    Load_ACQITEM(0)
                End If
                ' The cursor is restored whether or not the update succeeded.
                Me.Cursor = Cursors.Default

            ' Material types 3 and 6 share the UcComputerFile form and are saved as a Media
            ' record.
            Case 3, 6  'ไฟล์ โปรแกรมคอมพิวเตอร์
                Dim media As New Media
                For Each uc As Control In pnlDetail.Controls
                    If TypeOf (uc) Is UserControl Then
                        Dim mediauc As UcComputerFile = uc
                        media.TITLE = objClass.ReTextToInsert(mediauc.txtBookTitle.Text)
                        media.AUTHOR = objClass.ReTextToInsert(mediauc.txtAuthor.Text)
                        media.ISBN = mediauc.txtISBN.Text
                        media.EDITION = mediauc.txtEdition.Text
                        media.UNIT = mediauc.txtUnit.Text
                        media.YEAR = mediauc.txtYear.Text
                        media.PRICE = Replace(mediauc.txtPrice.Text, ",", "")
                        media.NETPRICE = Replace(mediauc.txtNetprice.Text, ",", "")
                        ' Beyond the book fields, media also stores the selected media type and
                        ' the system requirements text.
                        media.MEDIATYPE = mediauc.cmbType.SelectedValue.ToString
                        media.SYSTEMREQUIRE = mediauc.txtSystem.Text

                        ' The net price fallback, discount formula, quantity stripping, validation
                        ' order and duplicate check below follow the same rules as the book
                        ' branch.
                        If CDbl(media.NETPRICE) = 0 Then
                            media.NETPRICE = media.PRICE
                        End If
                        If media.PRICE <> "0.00" And media.NETPRICE <> "0.00" Then
                            media.DISCOUNT = (((CDbl(media.PRICE) - CDbl(media.NETPRICE)) / CDbl(media.PRICE)) * 100).ToString("###0.00")
                        Else
                            media.DISCOUNT = "0.00"
                        End If

                        media.PUBLISHERID = mediauc.cmbPublisher.SelectedValue.ToString
                        media.LANGCODE = mediauc.cmbLanguage.SelectedValue.ToString
                        media.PRIOID = mediauc.cmbPriority.SelectedValue.ToString()
                        media.QUANTITY = Replace(Replace(mediauc.txtQuantity.Text, ",", ""), ".", "")

                        media.REASON = mediauc.txtReason.Text

                        media.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                        media.MATTYPEID = cmbMatType.SelectedValue.ToString

                        If BudgetID = "" Then
                            media.UPID = ""
                        Else
                            media.UPID = BudgetID
                        End If
                        media.CRTYPEID = _CRTYPEID

                        media.OFFICERID = BelsaVik.Member.Users.UserID

                        If UserID = "" Then
                            media.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                        Else
                            media.PATRONID = UserID
                        End If


                        media.CREATEDATE = DDate
                        media.CREATETIME = DTime
                        If isParallelSite Then media.ORIGIN = BelsaVik.Library.LibConfig.OrgCode Else media.ORIGIN = "CR"
                    End If
                Next
                If media.TITLE = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If media.AUTHOR = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If media.ISBN = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If CDbl(media.PRICE) < CDbl(media.NETPRICE) Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If media.YEAR = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If media.QUANTITY.ToString = "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If media.ISBN.Length > 0 Then
                    media.ISBN = Replace(media.ISBN, " ", "")
                    If Not BelsaVik.ISBN_ISSN.Verify(media.ISBN) Then
                        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", media.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Dim recs As String = ""

                Dim isrepeat As Boolean = False

                recs = objSuggestion.CheckRepeat(media.TITLE, media.AUTHOR, media.ISBN, media.YEAR, media.EDITION, "")
                media.REPEATNOTE = objSuggestion._RepeatNote
                media.BIBID = objSuggestion._BIBID
                media.RACQBIBID = objSuggestion._ACQBIBID
                If objSuggestion._isRepeat Then
                    media.REPEATFLAG = 1
                Else
                    media.REPEATFLAG = 0
                End If

                ' Call Update_Media Function
                If objResource.Update_Media(media, ACQBIBID, ACQITEMID, curQTY) Then
                    ' Reached only when Update_Media returns True. Unlike the book branch, it
                    ' passes curQTY as the last argument.
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    editmode = False
                    ClearControl(GlobalVar.EditMode.View)
                    Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
                    Load_ACQITEM(0)
                End If
                Me.Cursor = Cursors.Default

            Case 4

            Case 5

        End Select

    End Sub

    ''' <summary>
    ''' Collects the selected grid items and opens the not-purchase dialog for them. The list is
    ''' reloaded only when that dialog returns OK.
    ''' </summary>
    Private Sub btnNoAcq_Click(sender As System.Object, e As System.EventArgs) Handles btnNoAcq.Click
        Select_ACQITEMIDList()

        ' Select_ACQITEMIDList fills List. An empty selection shows a prompt and stops here, which
        ' also guarantees the joined string below is never empty.
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        SGIDList = ""
        For Each str As String In List
            SGIDList &= str.ToString & ","
        Next
        ' The IDs are joined with a trailing comma, and then the last character is cut off. For
        ' example, List {"12","15"} gives "12,15," and then "12,15".
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

        Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.additem)

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
            ' After the dialog, the list is reloaded at the current pageNo rather than at page 0.
            Load_ACQITEM(pageNo)
        End If

    End Sub

    ''' <summary>
    ''' Opens the budget picker for the current budget year. On OK it sets BudgetID, which the save
    ''' handler copies into UPID, and fills the budget text boxes. Exceptions here are caught and
    ''' not shown.
    ''' </summary>
    Private Sub btnSelectBudget_Click(sender As System.Object, e As System.EventArgs)

        Try
            Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                BudgetID = dlg._UPID
                txtBName.Text = dlg._NameTH & " " & dlg._Year
                txtBCode.Text = dlg._Code
                ' Amounts are shown with thousands separators and two decimals; for example,
                ' 1234.5 becomes "1,234.50".
                txtBAmount.Text = CDbl(dlg._Amount).ToString("#,##0.00")
                txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' editmode is set to True before the row check, so it stays True even when the grid is empty
    ''' and nothing else changes.
    ''' </summary>
    Private Sub tsbEditDetail_Click(sender As System.Object, e As System.EventArgs) Handles tsbEditDetail.Click
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then
        Else
            ' With rows present, the user, budget and save buttons are enabled, the detail pane is
            ' shown, and Load_Detail fills the controls after ClearControl has switched them to
            ' edit mode.
            btnSelectUser.Enabled = True
            btnSelectBudget.Enabled = True
            tabSave.Enabled = True
            SplitContainer1.Panel2Collapsed = False
            ClearControl(GlobalVar.EditMode.Edit)
            Load_Detail()
        End If
    End Sub

    ''' <summary>
    ''' Copies the loaded suggestion rows from SGDT into an export table and shows it in the export
    ''' form. Nothing happens when the grid has no rows.
    ''' </summary>
    Private Sub tsbExport_Click(sender As System.Object, e As System.EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim dt As DataTable = objClass.CreateDatatableForExport("book")
        For Each dr As DataRow In
            SGDT.Rows
            ' DataRowCollection.Add fills columns by position. These ten values must therefore
            ' stay in the same order as the columns of the table returned for "book".
            dt.Rows.Add(dr("itemTitle").ToString,
                        dr("isbn").ToString,
                        dr("edition").ToString,
                        dr("year").ToString,
                        dr("publisher").ToString,
                        dr("langcode").ToString,
                        dr("quantity").ToString,
                        dr("netprice").ToString,
                        dr("repeatnote").ToString,
                        dr("usersuggest").ToString)
        Next
        ' The Using block disposes the export form after it closes, whatever result it returns.
        Using dlg As New FrmExportItem(dt)
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
        End Using
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Starts a quotation request for the selected items and, on success, moves the parent form to
    ''' its response tab.
    ''' </summary>
    Private Sub btnCreateQuoDoc_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateQuoDoc.Click
        ' The privilege check runs before any selection is read, so a user without the flag never
        ' reaches the vendor dialog.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQQUOTATIONFLAG") Then
            MessageBox.Show("คุณไม่มีสิทธิ์ในการทำรายการตกลงราคา" & vbCrLf & "โปรดติดต่อผู้ดูแลระบบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Select_ACQITEMIDList()

        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการจัดทำใบขอเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        SGIDList = ""
        For Each str As String In List
            SGIDList &= str.ToString & ","
        Next
        ' The comma-joined ID string is built the same way as in the not-purchase handler.
        ' FrmContactVendor receives both this string and the List itself.
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        Me.Cursor = Cursors.WaitCursor
        Dim dlg As New FrmContactVendor(SGIDList, List, FrmContactVendor.QTMode.m_new)

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
            Load_ACQITEM(pageNo)
            ' Only when the parent form is named FrmQuotation is its second tab rebuilt with a
            ' fresh UcQuotationResponse and selected. The name check guards the DirectCast, which
            ' would throw for another form type.
            If Me.ParentForm.Name = "FrmQuotation" Then 'Go to Tab Response
                DirectCast(Me.ParentForm, FrmQuotation).TabPage2.Controls.Clear()
                Dim qrr As New UcQuotationResponse
                qrr.Dock = DockStyle.Fill
                DirectCast(Me.ParentForm, FrmQuotation).TabPage2.Controls.Add(qrr)

                DirectCast(Me.ParentForm, FrmQuotation).TabControl1.SelectTab(1)
            End If

        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' In search mode, custom-paints data cells of column 9 so the first case-insensitive match of
    ''' currentKey sits on a gold rectangle. Other cells, headers, and cells painted outside search
    ''' mode are left to the grid.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        If ModeSearch Then
            If e.RowIndex >= 0 Then
                If e.ColumnIndex >= 0 Then
                    If e.ColumnIndex = 9 Then
                        ' Setting Handled stops the default painting. This handler must therefore
                        ' draw the background and the content itself, in that order, for the
                        ' rectangle to sit between them.
                        e.Handled = True
                        e.PaintBackground(e.CellBounds, True)
                        Dim searchText As String
                        searchText = currentKey
                        If Not String.IsNullOrEmpty(searchText) Then
                            Dim cellText As String = e.FormattedValue.ToString()
                            ' Both strings are lowercased, so only the first match counts,
                            ' whatever its case. The highlighted substring keeps the cell's own
                            ' casing.
                            Dim startIndex As Integer = cellText.ToLower().IndexOf(searchText.ToLower())
                            If startIndex >= 0 Then
                                Dim ff As Rectangle
                                ff = New Rectangle
                                ff.Y = e.CellBounds.Y + 2
                                ff.Height = e.CellBounds.Height - 5


                                ' a1 is the text before the match and a2 is the match. For "Data
                                ' Mining" with key "min", startIndex is 5, a1 is "Data " and a2 is
                                ' "Min".
                                Dim a1 As String = cellText.Substring(0, startIndex)

                                Dim a2 As String = cellText.Substring(startIndex, searchText.Length)

                                Dim s1 As Size = TextRenderer.MeasureText(e.Graphics, a1, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                                Dim s2 As Size = TextRenderer.MeasureText(e.Graphics, a2, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                                ' The rectangle starts after the measured width of a1, less 5
                                ' pixels. When a1 measures 5 pixels or less, such as an empty
                                ' prefix for a match at position 0, it starts 2 pixels into the
                                ' cell. Its width is the measured width of a2 less 6 pixels.
                                If s1.Width > 5 Then
                                    ff.X = e.CellBounds.X + s1.Width - 5
                                    ff.Width = s2.Width - 6
                                    ff.Height = s2.Height - 2
                                Else
                                    ff.X = e.CellBounds.X + 2
                                    ff.Width = s2.Width - 6
                                    ff.Height = s2.Height - 2
                                End If
                                Dim br1 As SolidBrush

                                If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                                    br1 = New SolidBrush(Color.Gold)
                                Else
                                    br1 = New SolidBrush(Color.Gold)
                                End If
                                ' The highlight is filled before PaintContent, so the cell text is
                                ' drawn on top of it. The brush is disposed right after use.
                                e.Graphics.FillRectangle(br1, ff)

                                br1.Dispose()

                            End If
                        End If
                        e.PaintContent(e.CellBounds)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Turns on search mode and keeps the search text for highlighting, then queries with the
    ''' selected search type, location and budget, and shows page 0.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        ' The highlight key passes through ReTextToInsert, but the query receives the raw text box
        ' value.
        Query_AcqItem("4", "", cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, "9999", "9999", "", "", "9999")
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Resets the search inputs to "9999" and turns off highlighting. The grid is not queried again
    ''' here, so it keeps its current rows.
    ''' </summary>
    Private Sub btnClearSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnClearSearch.Click
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchBudget, "9999")
        ModeSearch = False

    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same query as the search button, with a wait
    ''' cursor around the query and the load.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ModeSearch = True
                currentKey = objClass.ReTextToInsert(txtSearch.Text)
                Query_AcqItem("4", "", cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, "9999", "9999", "", "", "9999")
                Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub
End Class
