' Lists web-suggested resources that are not to be purchased in a paged grid and shows the
' selected suggestion's details in a panel that hosts a control matched to its material type.
' Query_Suggestion fills the shared table SGDT and the count rowCount, and must run before
' Load_Suggestion, which reads both to copy one page into dgvSuggestion and to enable the paging
' controls from pageNo, pageRow and pageCount. Selecting a grid row stores its id in SGID and
' calls Load_Detail, which queries that one suggestion again and fills the header, detail and
' budget fields. btnNoAcq gathers the checked ids, passes them to DlgNotAcq, and on OK queries
' again and shows page 0.
Imports BelsaVik
Imports BelsaVik.MessageLanguage

Partial Public Class UcNoSuggestion
    Inherits UserControl

    ''' <summary>
    ''' Forwards its filters to objResource.QuerySuggestion with the default sort and keeps the
    ''' result in SGDT, so paging can later read it without another query.
    ''' </summary>
    Private Sub Query_Suggestion(ByVal status As Integer, Optional ByVal sgid As String = "", Optional ByVal searchtype As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal locationid As String = "9999", Optional ByVal budgetid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal patron As String = "9999", Optional ByVal datefrom As String = "", Optional ByVal dateto As String = "", Optional ByVal prio As String = "9999")
        Try
            ' When SGIDFlag is 0 the caller's locationid is ignored and "9999" is sent instead;
            ' any other flag value passes the given location through.
            If SGIDFlag = 0 Then
                SGDT = objResource.QuerySuggestion(status, sgid, searchtype, keyword, "9999", budgetid, cycle, patron, datefrom, dateto, prio, acqSort.Defaultvalue)
            Else
                SGDT = objResource.QuerySuggestion(status, sgid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, acqSort.Defaultvalue)
            End If

            ' A missing or empty result sets rowCount to 0, so Load_Suggestion computes zero pages
            ' and only clears the grid; SGDT stays as returned, and Load_Suggestion checks it for
            ' Nothing itself.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = getMessage(Me.GetType(), "รายการแนะนำทรัพยากรผ่านเว็บไซต์ที่ไม่จัดซื้อจัดหา ({0})", rowCount)

            Else
                ' The added sgrepeat column stays empty until Load_Suggestion fills it, and only
                ' for the rows of the page being shown.
                SGDT.Columns.Add("sgrepeat", GetType(System.String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = getMessage(Me.GetType(), "รายการแนะนำทรัพยากรผ่านเว็บไซต์ที่ไม่จัดซื้อจัดหา ({0})", rowCount)

            End If
        Catch ex As Exception
            ' The error code is "06", formID, a per-method number and 1; the third part tells the
            ' methods apart: 9 here, 10 in Load_Suggestion and 11 in Load_Detail.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one zero-based page of SGDT in the grid and sets the page label, the page box and the
    ''' four navigation buttons to match.
    ''' </summary>
    Private Sub Load_Suggestion(ByVal page As Integer)
        Try
            Dim i, j As Integer
            pageNo = page
            ' The page size comes from cmbListNum each time, so a new size takes effect on the
            ' next call.
            pageRow = CInt(cmbListNum.SelectedItem)
            ' Real division then rounding up, e.g. rowCount 45 and pageRow 20 give 2.25, so 3
            ' pages; rowCount 0 gives 0 pages and the label reads "/0". A page size of 0 gives
            ' Infinity, CInt throws an overflow, and the handler below shows it.
            pageCount = CInt(Math.Ceiling(rowCount / pageRow))

            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()

            Else
                dgvSuggestion.Rows.Clear()
                With SGDT
                    ' Chooses between a full page and the last partial page, e.g. pageRow 20 and
                    ' rowCount 45: page 1 ends at index 39 < 45, so rows 20 to 39 are shown; page
                    ' 2 would end at 59, so the second loop shows rows 40 to 44.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then
                        For i = pageRow * pageNo To pageRow * (pageNo + 1) - 1
                            ' The localized label is written back into SGDT, so it stays when the
                            ' page is shown again; a flag other than "0" or "1" leaves sgrepeat
                            ' unchanged.
                            If .Rows(i)("sgrepeatflag").ToString = "0" Then
                                .Rows(i)("sgrepeat") = getMessage(Me.GetType(), "ไม่ซ้ำ")
                            ElseIf .Rows(i)("sgrepeatflag").ToString = "1" Then
                                .Rows(i)("sgrepeat") = getMessage(Me.GetType(), "ซ้ำ")
                            End If

                            ' An empty price is stored as "0" in SGDT so the CDbl below succeeds;
                            ' a non-numeric price would throw and end the page load in the
                            ' handler.
                            If .Rows(i)("sgprice").ToString = "" Then
                                .Rows(i)("sgprice") = "0"
                            End If
                            ' Cell values must follow the grid's column order. The first cell
                            ' unchecks the row's checkbox, the second is the 1-based position
                            ' across all pages (index 40 shows 41), and the price is grouped with
                            ' two decimals, e.g. 1234.5 becomes "1,234.50".
                            dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("PRIONAME").ToString, .Rows(i)("sgid").ToString, .Rows(i)("complete"), .Rows(i)("sgrepeat").ToString, .Rows(i)("ToolTip").ToString, .Rows(i)("CompleteComment").ToString, .Rows(i)("sglist").ToString, .Rows(i)("sgISBN").ToString, .Rows(i)("PUBLISHER").ToString, .Rows(i)("sgyear").ToString, .Rows(i)("sgedition").ToString, .Rows(i)("sgquantity").ToString, CDbl(.Rows(i)("sgprice").ToString).ToString("#,##0.00"), .Rows(i)("usersuggest").ToString, .Rows(i)("unitname").ToString, .Rows(i)("upid").ToString, .Rows(i)("causethai").ToString)
                        Next
                    Else
                        ' Same per-row work as the full-page loop, stopping at the last row of
                        ' SGDT.
                        For j = pageRow * pageNo To rowCount - 1
                            If .Rows(j)("sgrepeatflag").ToString = "0" Then
                                .Rows(j)("sgrepeat") = getMessage(Me.GetType(), "ไม่ซ้ำ")
                            ElseIf .Rows(j)("sgrepeatflag").ToString = "1" Then
                                .Rows(j)("sgrepeat") = getMessage(Me.GetType(), "ซ้ำ")
                            End If

                            If .Rows(j)("sgprice").ToString = "" Then
                                .Rows(j)("sgprice") = "0"
                            End If
                            dgvSuggestion.Rows.Add(CStr(False), (j + 1).ToString, .Rows(j)("PRIONAME").ToString, .Rows(j)("sgid").ToString, .Rows(j)("complete"), .Rows(j)("sgrepeat").ToString, .Rows(j)("ToolTip").ToString, .Rows(j)("CompleteComment").ToString, .Rows(j)("sglist").ToString, .Rows(j)("sgISBN").ToString, .Rows(j)("PUBLISHER").ToString, .Rows(j)("sgyear").ToString, .Rows(j)("sgedition").ToString, .Rows(j)("sgquantity").ToString, CDbl(.Rows(j)("sgprice").ToString).ToString("#,##0.00"), .Rows(j)("usersuggest").ToString, .Rows(j)("unitname").ToString, .Rows(j)("upid").ToString, .Rows(j)("causethai").ToString)
                        Next
                    End If

                End With
            End If

            lblAllpage.Text = "/" & CStr(pageCount)

            ' The page box always shows pageNo + 1; it can be typed in only when there is more
            ' than one page.
            If pageCount > 1 Then ''กรณีที่ระเบียนมากกว่า 1 หน้า ตรง combo จะพิมพ์เลขหน้าก็ได้
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = True
            Else
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = False
            End If

            ' On the first page, First and Previous are disabled, so pageNo cannot drop below 0
            ' through the buttons.
            If pageNo = 0 Then  '''กรณีที่อยู่หน้าแรก ปุ่มย้อนกลับงให้ disable
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled only while rows remain past this page, e.g. pageRow 20,
            ' pageNo 1, rowCount 40: 40 < 40 is false, so both are disabled.
            If pageRow * (pageNo + 1) < rowCount Then  ''''กรณีที่บรรทัดสุดท้ายยังไม่ถึงบรรทัดสุดท้ายของข้อมูล ปุ่มไปหน้าสุดดท้าย เปิดให้ใช้ได้
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Queries the single suggestion SGID with status 0, search type 99 and every other filter at
    ''' "9999" or empty. Each returned row writes the same controls, so with several rows the last
    ''' one's values remain.
    ''' </summary>
    Private Sub Load_Detail()
        Try

            Dim dt As New DataTable
            dt = objResource.QuerySuggestion(0, SGID, 99, "", "9999", "9999", "9999", "9999", "", "", "9999", acqSort.Defaultvalue)
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' cmbMatType is set from the row before the Select Case reads it, so the
                    ' branch follows the row's MATTYPEID.
                    SelectValue(cmbMatType, dt.Rows(i)("MATTYPEID").ToString)
                    txtApprover.Text = objClass.GetUserNameByUserID(dt.Rows(i)("SUGGESTUSERID").ToString)
                    ' BudgetID comes from upid and decides below whether the budget fields are
                    ' filled or blanked.
                    BudgetID = dt.Rows(i)("upid").ToString
                    txtSuggestDate.Text = objClass.ConvertLongDate(dt.Rows(i)("SGDATE").ToString)
                    txtEmail.Text = objClass.GetUserEmailbyUserid(dt.Rows(i)("SUGGESTUSERID").ToString)
                    txtRepeat.Text = dt.Rows(i)("sgrepeatnote").ToString

                    ' Type "1" fills the control already in pnlDetail without rebuilding it; "4"
                    ' and "3", "5", "6", "7" first replace the panel's content with a new
                    ' view-mode control; any other type leaves the panel as it is.
                    Select Case cmbMatType.SelectedValue.ToString
                        Case "1" '---หนังสือ
                            ' pnlDetail is not rebuilt here, so this relies on a UcBook already
                            ' hosted there, for instance one placed by ClearControl.
                            For Each ctl As Control In pnlDetail.Controls
                                If TypeOf (ctl) Is UserControl Then
                                    With DirectCast(ctl, UcBook)
                                        .txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                        .txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                        .txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                        .txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                        .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                        .txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                        ' An empty publisher selects the "9999" entry in the
                                        ' publisher list.
                                        If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                            SelectValue(.cmbPublisher, "9999")
                                        Else
                                            SelectValue(.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                        End If
                                        SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                        SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                        .txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                        .txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                        ' A null price leaves whatever text the box already held,
                                        ' because this branch reuses the existing control.
                                        If Not IsDBNull(dt.Rows(i)("SGPRICE")) Then
                                            .txtPrice.Text = CDbl(dt.Rows(i)("SGPRICE").ToString).ToString("#,##0.00")
                                        End If
                                        If Not IsDBNull(dt.Rows(i)("SGNETPRICE")) Then
                                            .txtNetprice.Text = CDbl(dt.Rows(i)("SGNETPRICE").ToString).ToString("#,##0.00")
                                        End If

                                    End With
                                End If
                            Next

                        Case "4" '---แผนที่
                            ' Clears the panel, disposes any previous map control, then hosts a
                            ' new view-mode UcMap sized to the panel before docking it; any error
                            ' here is ignored and the fill loop still runs.
                            Try
                                pnlDetail.Controls.Clear()
                                If Not objMap Is Nothing Then
                                    pnlDetail.Controls.Clear()
                                    objMap.Dispose()
                                End If
                                objMap = New UcMap("view")
                                pnlDetail.Size = objMap.Size
                                pnlDetail.Controls.Add(objMap)
                                objMap.Dock = DockStyle.Fill

                            Catch ex As Exception

                            End Try


                            ' Finds the map control just added and fills it from the same row.
                            For Each ctl As Control In pnlDetail.Controls
                                If TypeOf (ctl) Is UserControl Then
                                    With DirectCast(ctl, UcMap)
                                        .txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                        .txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                        .txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                        .txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                        .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                        .txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                        If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                            SelectValue(.cmbPublisher, "9999")
                                        Else
                                            SelectValue(.cmbPublisher, dt.Rows(i)("PUBLISHERID").ToString)
                                        End If
                                        SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                        SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                        .txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                        .txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                        If Not IsDBNull(dt.Rows(i)("SGPRICE")) Then
                                            .txtPrice.Text = CDbl(dt.Rows(i)("SGPRICE").ToString).ToString("#,##0.00")
                                        End If
                                        If Not IsDBNull(dt.Rows(i)("SGNETPRICE")) Then
                                            .txtNetprice.Text = CDbl(dt.Rows(i)("SGNETPRICE").ToString).ToString("#,##0.00")
                                        End If
                                        ' Map controls also show the system requirement and the
                                        ' media type.
                                        .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                        SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)
                                    End With
                                End If
                            Next

                        ' Covers all four electronic-material types with one computer-file
                        ' control; the panel is cleared only when an earlier objComputer exists.
                        Case "3", "5", "6", "7" '---เอกสารอิเล็กทรอนิกส์ 
                            Try
                                If Not objComputer Is Nothing Then
                                    pnlDetail.Controls.Clear()
                                    objComputer.Dispose()
                                End If
                                objComputer = New UcComputerFile("view")
                                pnlDetail.Size = objComputer.Size
                                pnlDetail.Controls.Add(objComputer)
                                objComputer.Dock = DockStyle.Fill
                            Catch ex As Exception

                            End Try


                            For Each ctl As Control In pnlDetail.Controls
                                If TypeOf (ctl) Is UserControl Then
                                    With DirectCast(ctl, UcComputerFile)
                                        ' This branch reads unprefixed columns (TITLE, AUTHOR,
                                        ' ISBN, EDITION, YEAR, quantity, REASON) where the book
                                        ' and map branches read the sg-prefixed ones, but still
                                        ' reads prices from SGPRICE and SGNETPRICE.
                                        .txtBookTitle.Text = dt.Rows(i)("TITLE").ToString
                                        .txtAuthor.Text = dt.Rows(i)("AUTHOR").ToString
                                        .txtISBN.Text = dt.Rows(i)("ISBN").ToString
                                        .txtEdition.Text = dt.Rows(i)("EDITION").ToString
                                        .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                        .txtYear.Text = dt.Rows(i)("YEAR").ToString
                                        If dt.Rows(i)("PUBLISHERID").ToString = "" Then
                                            SelectValue(.cmbPublisher, "9999")
                                        Else
                                            SelectValue(.cmbPublisher, dt.Rows(i)("PUBLISHERID").ToString)
                                        End If
                                        SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                        SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                        .txtQuantity.Text = dt.Rows(i)("quantity").ToString
                                        .txtReason.Text = dt.Rows(i)("REASON").ToString
                                        If Not IsDBNull(dt.Rows(i)("SGPRICE")) Then
                                            .txtPrice.Text = CDbl(dt.Rows(i)("SGPRICE").ToString).ToString("#,##0.00")
                                        End If
                                        If Not IsDBNull(dt.Rows(i)("SGNETPRICE")) Then
                                            .txtNetprice.Text = CDbl(dt.Rows(i)("SGNETPRICE").ToString).ToString("#,##0.00")
                                        End If
                                        .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                        SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)
                                    End With
                                End If
                            Next

                        Case Else

                    End Select

                    ' With a budget id, null amounts show as "0.00"; without one, all five budget
                    ' fields are blanked, so no values from a previous suggestion remain.
                    If Not BudgetID = "" Then
                        txtBName.Text = dt.Rows(i)("unitname").ToString
                        txtBCode.Text = dt.Rows(i)("unitcode").ToString
                        If Not IsDBNull(dt.Rows(i)("AMOUNT")) Then
                            txtBAmount.Text = CDbl(dt.Rows(i)("AMOUNT").ToString).ToString("#,##0.00")
                        Else
                            txtBAmount.Text = "0.00"
                        End If
                        If Not IsDBNull(dt.Rows(i)("BALANCE")) Then
                            txtBBalance.Text = CDbl(dt.Rows(i)("BALANCE").ToString).ToString("#,##0.00")
                        Else
                            txtBBalance.Text = "0.00"
                        End If
                        If Not IsDBNull(dt.Rows(i)("BALANCETEMP")) Then
                            txtBBalanceTemp.Text = CDbl(dt.Rows(i)("BALANCETEMP").ToString).ToString("#,##0.00")
                        Else
                            txtBBalanceTemp.Text = "0.00"
                        End If
                    Else
                        txtBName.Text = ""
                        txtBCode.Text = ""
                        txtBAmount.Text = ""
                        txtBBalance.Text = ""
                        txtBBalanceTemp.Text = ""
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the detail control for the current material type in the given mode, which maps to
    ''' the constructor argument "edit", "new" or "view". Only types 1 and 3 or 6 are rebuilt; 4, 5
    ''' and any other value leave the panel unchanged. The CInt on the combo value is outside any
    ''' Try, so a non-numeric value throws to the caller.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        Select Case CInt(cmbMatType.SelectedValue.ToString)

            Case 1
                Try
                    ' The old control is disposed only after the panel has been cleared, so the
                    ' panel never holds a disposed control.
                    If Not objBook Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New UcBook("edit")
                        Case GlobalVar.EditMode.New
                            objBook = New UcBook("new")
                        Case GlobalVar.EditMode.View
                            objBook = New UcBook("view")
                    End Select
                    ' The panel takes the new control's design size before the control is docked
                    ' to fill it.
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 4
                '---แผนที่
            Case 5
                '---หนังสือพิมพ์

            Case 3, 6 '----คอมพิวเตอร์ไฟล์
                Try
                    If Not objComputer Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objComputer.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objComputer = New UcComputerFile("edit")
                        Case GlobalVar.EditMode.New
                            objComputer = New UcComputerFile("new")
                        Case GlobalVar.EditMode.View
                            objComputer = New UcComputerFile("view")
                    End Select
                    pnlDetail.Size = objComputer.Size
                    pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try

            Case Else

        End Select
    End Sub

#Region " CLICK "
    ''' <summary>
    ''' Marks the checked suggestions as not to be acquired through DlgNotAcq and, on OK, refreshes
    ''' the list from page 0.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoAcq.Click

        ' Select_SGIDList is expected to fill List with the ids of the checked rows before it is
        ' read below.
        Select_SGIDList()

        If List.Count = 0 Then
            MessageBox.Show("เลือกทรัพยากรที่ต้องไม่ต้องการจัดซื้อ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Return
        Else
            SGIDList = ""
            For Each item As String In List
                SGIDList &= item.ToString & ","
            Next item
            ' Removes the trailing comma, e.g. ids 12 and 15 give "12,15," and then "12,15".
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

            Dim frm As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.suggest)

            If frm.ShowDialog() = DialogResult.OK Then
                ' The officer's location is passed, but Query_Suggestion ignores it when SGIDFlag
                ' is 0.
                Query_Suggestion(1, , , , objClass.GetOfficerLocation(Member.Users.UserID), "9999", "9999", "9999", , , "9999")
                Load_Suggestion(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets or clears the checkbox in column 0 of every grid row, which covers only the rows of the
    ''' current page. DoEvents lets the window keep handling messages while long pages are
    ''' processed.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Dim i As Integer
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    For i = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub
    ''' <summary>
    ''' Any click on the grid flips the check of the current row, so the checkbox can be toggled
    ''' without clicking the box itself.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' While editing, answering Yes keeps the current detail so it can be saved; No, like the
    ''' not-editing path, loads the newly selected row. Errors are swallowed, including a
    ''' NullReferenceException when no row is current.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSuggestion.SelectionChanged
        Try
            If editmode = True Then
                If MessageBox.Show("คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Return
                End If
                SGID = dgvSuggestion.CurrentRow.Cells("ColSGID").Value.ToString
                Load_Detail()
            Else
                SGID = dgvSuggestion.CurrentRow.Cells("ColSGID").Value.ToString
                Load_Detail()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Collapses or expands the detail panel, with image 1 for collapsed and 0 for expanded. In
    ''' edit mode, answering No drops the edit: editmode is reset and the detail control is rebuilt
    ''' in view mode.
    ''' </summary>
    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If editmode = True Then
                If MessageBox.Show("คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Return
                End If
                Me.Cursor = Cursors.Default
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
                editmode = False
                ClearControl(GlobalVar.EditMode.View)
            Else
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Each paging button changes pageNo and reloads; bounds are kept only because Load_Suggestion
    ''' disables the buttons that would go past the first or last page.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_Suggestion(pageNo)
    End Sub
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_Suggestion(pageNo)
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_Suggestion(pageNo)
    End Sub
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' Last page index, e.g. 45 rows at 20 per page give 3 pages, so pageNo 2.
        pageNo = pageCount - 1
        Load_Suggestion(pageNo)
    End Sub

    ''' <summary>
    ''' A new page size restarts at page 0, since the old pageNo may exceed the new page count; an
    ''' empty grid reloads nothing.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount = 0 Then

        Else
            pageNo = 0
            Load_Suggestion(pageNo)
        End If
    End Sub
#End Region

End Class
