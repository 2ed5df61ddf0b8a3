' Handles the save, search, paging and patron-selection actions of the complimentary resource
' control. Saving reads the detail editor hosted in pnlDetail for the chosen material type and
' fills the matching AcqResourceType structure. It validates that structure and passes it to
' Update_Book, Update_Serial or Update_Media, then refreshes the list and the detail area. Search
' handlers set ModeSearch and currentKey, rebuild the query with Query_CMP and reload the grid
' from page 0 through Load_ComplimentItem; the CellPainting handler reads those same two fields to
' highlight matches. Paging buttons move the shared pageNo field, and btnSelectUser sets memberid,
' which tabSave then uses as the patron instead of the officer's own member id.
Imports Acquisition.AcqResourceType
Imports BelsaVik.Member
Imports BelsaVik.Dates
Imports System.Data.OleDb
Imports System.IO
Imports BelsaVik.Library
Imports BelsaVik
Imports AdvancedDataGridView

Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds one record from the detail editor for the material type selected in cmbMatType and
    ''' saves it. Each branch follows the same order: copy fields, check donor, title and quantity,
    ''' check ISBN/ISSN, save, then refresh. Any failed check uses Exit Select, so nothing is saved
    ''' and the form keeps its entries for correction.
    ''' </summary>
    Private Sub tabSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSave.Click
        ' The server date and time are read once, so every field filled below shares the same
        ' timestamp.
        Dim datenow As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim timenow As String = objClass.GetServerTime
        Dim Id As String = ""
        ' Values 1 and 2 use the book and serial editors, 4 uses the map editor, and 3, 5, 6 and 7
        ' share the generic media editor. Any other value falls through the Select and saves
        ' nothing.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Dim ObjBook As AcqResourceType.Book
                ' The detail panel hosts the editor for the current material type. The cast
                ' assumes any UserControl found there is the editor matching this branch.
                For Each ctrl As Control In pnlDetail.Controls
                    If TypeOf ctrl Is UserControl Then
                        Dim uc As UcCMPBook = CType(ctrl, UcCMPBook)
                        With ObjBook
                            .TITLE = objClass.ReTextToInsert(uc.txtBookTitle.Text)
                            .AUTHOR = objClass.ReTextToInsert(uc.txtAuthor.Text)
                            .ISBN = uc.txtISBN.Text
                            .EDITION = uc.txtEdition.Text
                            .UNIT = uc.txtUnit.Text
                            .YEAR = uc.txtYear.Text
                            .PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            .VDID = uc.cmbDoner.SelectedValue.ToString
                            .LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            .PRIOID = uc.cmbPriority.SelectedValue.ToString
                            ' Thousands separators and dots are removed before the value is
                            ' stored, so an entry of "1,200" becomes "1200".
                            .QUANTITY = Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", "")
                            .REASON = uc.txtReason.Text
                            .LOCATIONID = LibConfig.LocationID
                            .MATTYPEID = cmbMatType.SelectedValue.ToString
                            .OFFICERID = Users.UserID
                            ' A patron picked through btnSelectUser takes priority. Otherwise the
                            ' record is attributed to the member linked to the logged-in officer.
                            If memberid = "" Then
                                .PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                .PATRONID = memberid
                            End If
                            .CREATEDATE = datenow
                            .CREATETIME = timenow
                            ' Parallel sites stamp their own organisation code as the origin; all
                            ' other sites use the fixed code "CR".
                            If GlobalVar.isParallelSite Then
                                .ORIGIN = LibConfig.OrgCode
                            Else
                                .ORIGIN = "CR"
                            End If
                        End With
                    End If
                Next
                ' A donor value of "0" is treated as no donor chosen, and it is the first check,
                ' so its warning is shown before the title and quantity checks.
                If ObjBook.VDID = "0" Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjBook.TITLE.Length = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjBook.QUANTITY = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                ' The ISBN is checked only when one was entered. Spaces are removed first, and the
                ' cleaned value is what gets saved.
                If ObjBook.ISBN.Length > 0 Then
                    ObjBook.ISBN = Replace(ObjBook.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(ObjBook.ISBN) = False Then
                        ' The Yes branch is empty on purpose: answering Yes continues to the save
                        ' with the unverified ISBN, while No leaves the Select without saving.
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", ObjBook.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If
                Dim err As Boolean = False
                Dim objresult As Boolean
                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor is shown during the save. It is reset both on success, before
                ' the message box, and after the If, so a failed save also restores it.
                objresult = Update_Book(ObjBook)
                If objresult = True Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ' After a save the list is queried again with the same "9999" location and
                    ' vendor values that btnClearSearch selects, and then shown from page 0. The
                    ' donor list is also reloaded, the editor goes back to view mode, and the
                    ' detail panel is rebuilt.
                    Query_CMP(status, SGType, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default
            ' Serials are gathered from the serial editor. Unlike the other branches, this one
            ' takes the location from the officer's record and does not set ORIGIN.
            Case 2
                Dim ObjItems As AcqResourceType.Serial
                For Each ctrl As Control In pnlDetail.Controls
                    If TypeOf ctrl Is UserControl Then
                        Dim uc As UcCMPSerial = CType(ctrl, UcCMPSerial)
                        With ObjItems
                            .TITLE = objClass.ReTextToInsert(uc.txtTitle.Text)
                            .VDID = uc.cmbDoner.SelectedValue.ToString
                            .ISSN = uc.txtISSN.Text
                            .STARTISSUE = uc.txtStartIssue.Text
                            .PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            .FREQ = uc.cmbFreq.SelectedValue.ToString
                            .LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            .PRIOID = uc.cmbPriority.SelectedValue.ToString
                            .REASON = uc.txtReason.Text
                            ' The location comes from a lookup on the current officer instead of
                            ' LibConfig.LocationID, which the other material types use.
                            .LOCATIONID = objClass.GetOfficerLocation(Users.UserID)
                            .MATTYPEID = cmbMatType.SelectedValue.ToString
                            .OFFICERID = Users.UserID
                            If memberid = "" Then
                                .PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                .PATRONID = memberid
                            End If
                            .CREATEDATE = datenow
                            .CREATETIME = timenow
                            .QUANTITY = Replace(Replace(uc.txtQTY.Text, ",", ""), ".", "")
                        End With
                    End If
                Next
                If ObjItems.VDID = "0" Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjItems.TITLE.Length = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjItems.QUANTITY = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                ' ISSN handling matches the ISBN check: spaces are removed, the value is verified,
                ' and the user can still choose to save an invalid ISSN.
                If ObjItems.ISSN.Length > 0 Then
                    ObjItems.ISSN = Replace(ObjItems.ISSN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(ObjItems.ISSN) = False Then
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISSN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", ObjItems.ISSN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If
                Dim err As Boolean = False
                Dim objresult As Boolean
                Me.Cursor = Cursors.WaitCursor
                objresult = Update_Serial(ObjItems)
                If objresult = True Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Query_CMP(status, SGType, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default
            ' Maps are saved through the Media structure and Update_Media, but they are read from
            ' the map editor, and the title prompt asks for a map name.
            Case 4 'แผนที่
                Dim ObjMap As AcqResourceType.Media
                For Each ctrl As Control In pnlDetail.Controls
                    If TypeOf ctrl Is UserControl Then
                        Dim uc As UcCMPMap = CType(ctrl, UcCMPMap)
                        With ObjMap
                            .TITLE = objClass.ReTextToInsert(uc.txtBookTitle.Text)
                            .AUTHOR = objClass.ReTextToInsert(uc.txtAuthor.Text)
                            .ISBN = uc.txtISBN.Text
                            .EDITION = uc.txtEdition.Text
                            .UNIT = uc.txtUnit.Text
                            .YEAR = uc.txtYear.Text
                            .PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            .VDID = uc.cmbDoner.SelectedValue.ToString
                            .LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            .PRIOID = uc.cmbPriority.SelectedValue.ToString
                            .QUANTITY = Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", "")
                            .REASON = uc.txtReason.Text
                            .LOCATIONID = LibConfig.LocationID
                            .MATTYPEID = cmbMatType.SelectedValue.ToString
                            .OFFICERID = Users.UserID
                            If memberid = "" Then
                                .PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                .PATRONID = memberid
                            End If
                            .CREATEDATE = datenow
                            .CREATETIME = timenow
                            ' Media type and system requirements are the two fields Media carries
                            ' beyond the book fields. The map editor supplies them from its own
                            ' controls.
                            .MEDIATYPE = uc.cmbType.SelectedValue.ToString
                            .SYSTEMREQUIRE = uc.txtSystem.Text
                            If GlobalVar.isParallelSite Then
                                .ORIGIN = LibConfig.OrgCode
                            Else
                                .ORIGIN = "CR"
                            End If
                        End With
                    End If
                Next
                If ObjMap.VDID = "0" Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMap.TITLE.Length = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อแผนที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMap.QUANTITY = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMap.ISBN.Length > 0 Then
                    ObjMap.ISBN = Replace(ObjMap.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(ObjMap.ISBN) = False Then
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", ObjMap.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If
                Dim err As Boolean = False
                Dim objresult As Boolean
                Me.Cursor = Cursors.WaitCursor
                objresult = Update_Media(ObjMap)
                If objresult = True Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Query_CMP(status, SGType, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default
            ' These four material types share the generic media editor. Apart from the editor it
            ' reads, this branch follows the same path as the map branch.
            Case 3, 5, 6, 7
                Dim ObjMedia As AcqResourceType.Media
                For Each ctrl As Control In pnlDetail.Controls
                    If TypeOf ctrl Is UserControl Then
                        Dim uc As UcCMPMedia = CType(ctrl, UcCMPMedia)
                        With ObjMedia
                            .TITLE = objClass.ReTextToInsert(uc.txtBookTitle.Text)
                            .AUTHOR = objClass.ReTextToInsert(uc.txtAuthor.Text)
                            .ISBN = uc.txtISBN.Text
                            .EDITION = uc.txtEdition.Text
                            .UNIT = uc.txtUnit.Text
                            .YEAR = uc.txtYear.Text
                            .PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            .VDID = uc.cmbDoner.SelectedValue.ToString
                            .LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            .PRIOID = uc.cmbPriority.SelectedValue.ToString
                            .QUANTITY = Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", "")
                            .REASON = uc.txtReason.Text
                            .LOCATIONID = LibConfig.LocationID
                            .MATTYPEID = cmbMatType.SelectedValue.ToString
                            .OFFICERID = Users.UserID
                            If memberid = "" Then
                                .PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            Else
                                .PATRONID = memberid
                            End If
                            .CREATEDATE = datenow
                            .CREATETIME = timenow
                            .MEDIATYPE = uc.cmbType.SelectedValue.ToString
                            .SYSTEMREQUIRE = uc.txtSystem.Text
                            If GlobalVar.isParallelSite Then
                                .ORIGIN = LibConfig.OrgCode
                            Else
                                .ORIGIN = "CR"
                            End If
                        End With
                    End If
                Next
                If ObjMedia.VDID = "0" Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMedia.TITLE.Length = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMedia.QUANTITY = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If ObjMedia.ISBN.Length > 0 Then
                    ObjMedia.ISBN = Replace(ObjMedia.ISBN, " ", "")
                    If BelsaVik.ISBN_ISSN.Verify(ObjMedia.ISBN) = False Then
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", ObjMedia.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Select
                        End If
                    End If
                End If
                Dim err As Boolean = False
                Dim objresult As Boolean
                Me.Cursor = Cursors.WaitCursor
                ' The save goes through Update_Media, the same routine the map branch uses.
                objresult = Update_Media(ObjMedia)
                If objresult = True Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Query_CMP(status, SGType, "", "9999", "9999", 999, "")
                    Load_ComplimentItem(0)
                    Load_Doner()
                    ClearControl(GlobalVar.EditMode.View)
                    Load_Detail()
                End If
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Resets the form to view mode. The save and patron-select buttons are disabled, and the
    ''' detail panel is rebuilt.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        ClearControl(GlobalVar.EditMode.View)
        Load_Detail()
    End Sub

    ''' <summary>
    ''' Toggles the visibility of the search condition panel.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Collects the rows ticked in the first grid column and sends their ids to DlgNotAcq as items
    ''' that will not be requested as gifts.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoAcq.Click
        Dim templist As String = ""
        Dim Dt As New DataTable
        For Each dr As DataGridViewRow In dgvSuggestion.Rows
            ' Column 0 holds the row's tick box, and ColACQBIBID holds the id that is gathered for
            ' each ticked row.
            If CBool(dr.Cells(0).Value) = True Then
                'ถ้าถูกเลือก นำ ACQBIBID ใส่ ArrayList
                List.Add(dr.Cells("ColACQBIBID").Value.ToString)
            End If
        Next
        ' If nothing is ticked, a warning is shown and the dialog is never opened.
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการขออภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim ilist As String
        SGIDList = ""
        ' The ids are joined with a trailing comma, and Mid then drops the final character. For
        ' example, ids 12 and 15 become "12,15," and then "12,15".
        For Each ilist In List
            SGIDList += ilist.ToString & ","
        Next
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.compliment)
        ' The list is refreshed only if the dialog returns OK. The current pageNo is kept instead
        ' of going back to page 0.
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_CMP(status, SGType, "", "9999", "9999", 999, "")
            Load_ComplimentItem(pageNo)
        End If
    End Sub

    ''' <summary>
    ''' Runs a filtered query with the location, vendor and search type chosen in the search panel,
    ''' then shows the first page. Setting ModeSearch and currentKey turns on match highlighting in
    ''' the grid.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        'Search
        ModeSearch = True
        ' currentKey keeps the search text as ReTextToInsert returns it. The painting handler
        ' looks for this text inside each cell.
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_CMP(status, SGType, "", cmblocation.SelectedValue.ToString, cmbSearchVendor.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text)
        Load_ComplimentItem(0)
    End Sub

    ''' <summary>
    ''' Turns off highlighting and resets the search inputs. It does not query again, so the grid
    ''' keeps its current rows until the next query.
    ''' </summary>
    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSearch.Click
        ModeSearch = False
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchVendor, "9999")
    End Sub

    ''' <summary>
    ''' While in search mode, custom-paints column 9 so the first case-insensitive match of
    ''' currentKey gets a gold background behind the text. All other cells use the default painting.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If ModeSearch = True Then
            ' Header cells (row or column index below 0) and every column other than 9 return
            ' early, which leaves them to the grid's default painting.
            If Not e.RowIndex >= 0 OrElse e.ColumnIndex < 0 Then
                Return
            Else
                If e.ColumnIndex <> 9 Then
                    Return
                End If
            End If

            ' Setting Handled stops the grid from painting this cell again over the custom
            ' drawing. For that reason, background and content must both be painted here, in that
            ' order.
            e.Handled = True

            e.PaintBackground(e.CellBounds, True)

            Dim searchText As String = currentKey
            If Not String.IsNullOrEmpty(searchText) Then
                Dim cellValue As String = e.FormattedValue.ToString()
                ' Both strings are lower-cased, so only the first occurrence is found, whatever
                ' its case.
                Dim idx As Integer = cellValue.ToLower().IndexOf(searchText.ToLower())

                If idx >= 0 Then
                    Dim highlightRect As New Rectangle()
                    highlightRect.Y = e.CellBounds.Y + 2
                    highlightRect.Height = e.CellBounds.Height - 5


                    ' preText is the part before the match, and its rendered width decides where
                    ' the highlight starts. For a cell "Thai History" and key "hist", idx is 5,
                    ' preText is "Thai " and currentText is "Hist", taken from the cell in its
                    ' original case.
                    Dim preText As String = cellValue.Substring(0, idx)


                    Dim currentText As String = cellValue.Substring(idx, searchText.Length)

                    Dim sizeFromText As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, preText, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                    Dim sizeBounds As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, currentText, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                    ' When the match starts at the left edge, preText is empty and measures at or
                    ' near zero width, so the rectangle is anchored 2 pixels in from the cell edge
                    ' instead of being shifted by the measured width minus 5.
                    If sizeFromText.Width > 5 Then
                        highlightRect.X = e.CellBounds.X + sizeFromText.Width - 5
                        highlightRect.Width = sizeBounds.Width - 6
                        highlightRect.Height = sizeBounds.Height - 2
                    Else
                        highlightRect.X = e.CellBounds.X + 2
                        highlightRect.Width = sizeBounds.Width - 6
                        highlightRect.Height = sizeBounds.Height - 2
                    End If

                    Dim highlightBrush As SolidBrush

                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        highlightBrush = New SolidBrush(Color.Gold)
                    Else
                        highlightBrush = New SolidBrush(Color.Gold)
                    End If

                    ' The rectangle is filled after the background and before PaintContent, so the
                    ' cell text is drawn on top of the gold highlight and stays readable.
                    e.Graphics.FillRectangle(highlightBrush, highlightRect)
                    highlightBrush.Dispose()
                End If

            End If

            ' PaintContent still runs when there is no key or no match, because Handled is already
            ' set and the default text would otherwise not be drawn.
            e.PaintContent(e.CellBounds)

        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same search as btnSearch, with a wait cursor shown
    ''' while it works.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                'Search
                ModeSearch = True
                currentKey = objClass.ReTextToInsert(txtSearch.Text)
                Query_CMP(status, SGType, "", cmblocation.SelectedValue.ToString, cmbSearchVendor.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text)
                Load_ComplimentItem(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' A new page size resets to page 0 and runs the unfiltered query again. An empty grid is
    ''' skipped so nothing reloads when there is nothing to page through.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        pageNo = 0
        Query_CMP(status, SGType, "", "9999", "9999", 999, "")
        Load_ComplimentItem(pageNo)
    End Sub

    ''' <summary>
    ''' The paging buttons change only pageNo and then reload from the existing query result. They
    ''' do not run Query_CMP again.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_ComplimentItem(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_ComplimentItem(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_ComplimentItem(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' pageNo is zero-based, so the last page is pageCount - 1.
        pageNo = pageCount - 1
        Load_ComplimentItem(pageNo)
    End Sub

    ''' <summary>
    ''' Loads the Patron program from the Patron folder beside the application and opens its
    ''' FrmPTSearch form through the ItfPatronSearch interface. This form is used to pick the patron
    ''' the request is saved for.
    ''' </summary>
    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        If IO.File.Exists(My.Application.Info.DirectoryPath + "\Patron\Patron.exe") Then
            Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\Patron\Patron.exe")
            Dim patronType As Type = asm.GetType(asm.GetName.Name + ".FrmPTSearch")
            ' The type is created only if it implements ItfPatronSearch, so the cast in the next
            ' step cannot fail for a type that was found.
            Dim isTrue As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(patronType)
            If isTrue Then
                Dim FrmAcqBatch As BelsaVik.ItfPatronSearch = CType(Activator.CreateInstance(patronType), BelsaVik.ItfPatronSearch)
                Dim patronForm As Form = FrmAcqBatch.getForm
                ' sSearchType is set to 2 before the dialog is shown, so the form opens with that
                ' setting.
                FrmAcqBatch.sSearchType = 2
                If patronForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The chosen member id is stored in memberid, which tabSave uses as PATRONID.
                    ' The email and approver name boxes are then filled from that member.
                    memberid = FrmAcqBatch.sMemberID
                    txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
                    txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
                End If
            End If
        Else
            ' When Patron.exe is missing, only a warning is shown and memberid keeps its previous
            ' value.
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
