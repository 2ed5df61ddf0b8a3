' Shows acquisition items held in SGDT in a paged grid, and the chosen item's detail in the second
' panel of SplitContainer1. The paging fields pageNo, pageRow, pageCount and rowCount are shared
' by Load_ACQITEM and the paging handlers. Refresh, search and print each run a query and then
' redraw page 0; New does the same only when its dialog returns OK. A change of grid selection
' sets ACQBIBID and calls Load_Detail. The editmode flag ties together tsbEditDetail, ClearControl
' and the unsaved-changes prompt in lblSplit_Click, and printing acts on the first checked row and
' then rebuilds the manage tab.
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Partial Public Class UcWaitExtend
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Draws one zero-based page of SGDT into dgvSuggestion. The page size comes from cmbListNum.
    ''' Example: rowCount 45 with 20 rows per page gives pageCount = Ceiling(2.25) = 3, and page 2
    ''' shows rows 40 to 44.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            ' The page is stored back into pageNo so that later Next and Prev clicks step from the
            ' page that is actually shown.
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            pageCount = CInt(Math.Ceiling(rowCount / pageRow))
            ' When there is no data the grid is only cleared. The page label and buttons below are
            ' still updated.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With SGDT
                    ' The last row of a full page is pageRow*(pageNo+1)-1. If it lies inside
                    ' rowCount the whole page is drawn; otherwise the Else loop stops at
                    ' rowCount-1. Example with 45 rows and 20 per page: page 0 ends at 19 < 45 and
                    ' is full; page 2 would end at 59, so it takes the Else branch.
                    If (pageRow * (pageNo + 1) - 1) < rowCount Then
                        For i As Integer = pageRow * pageNo To pageRow * (pageNo + 1) - 1
                            ' Cells are rewritten in SGDT itself, so the fixed-up values stay in
                            ' the table for later redraws. A repeatflag other than "0" or "1"
                            ' leaves the repeat cell as it was.
                            If .Rows(i)("repeatflag").ToString = "0" Then
                                .Rows(i)("repeat") = MessageLanguage.getMessage(Me.GetType(), "ไม่ซ้ำ")
                            ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                                .Rows(i)("repeat") = MessageLanguage.getMessage(Me.GetType(), "ซ้ำ")
                            End If
                            ' Rows whose quantity is above 1 get expand "1"; all others get "0".
                            ' CInt throws on a blank or non-numeric quantity, which ends the page
                            ' in the Catch.
                            If CInt(.Rows(i)("quantity").ToString) > 1 Then
                                .Rows(i)("expand") = "1"
                            Else
                                .Rows(i)("expand") = "0"
                            End If
                            ' Blank money cells become "0" because CDbl on an empty string throws
                            ' when the row is added below.
                            If .Rows(i)("price").ToString = "" Then
                                .Rows(i)("price") = "0"
                            End If
                            If .Rows(i)("netprice").ToString = "" Then
                                .Rows(i)("netprice") = "0"
                            End If
                            If .Rows(i)("discount").ToString = "" Then
                                .Rows(i)("discount") = "0"
                            End If
                            ' The array order must match the grid's column order. Cell 0 is the
                            ' check column, started as the text "False". Cell 1 is a one-based
                            ' running number over the whole table. Money is formatted with two
                            ' decimals, so 1234.5 shows as "1,234.50".
                            dgvSuggestion.Rows.Add(New Object() {CStr(False), (i + 1).ToString, .Rows(i)("PRIONAME").ToString, .Rows(i)("acqbibid").ToString, "", .Rows(i)("complete"), .Rows(i)("repeat").ToString, .Rows(i)("ToolTip").ToString, .Rows(i)("CompleteComment").ToString, .Rows(i)("Title").ToString, .Rows(i)("ISBN").ToString, .Rows(i)("FREQDESC").ToString, .Rows(i)("vendor").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString, .Rows(i)("quantity").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), objClass.ConvertShortDate(.Rows(i)("enddate").ToString), .Rows(i)("unitname").ToString, .Rows(i)("expand").ToString, .Rows(i)("upid").ToString, .Rows(i)("locationid").ToString, .Rows(i)("regid").ToString})
                        Next
                    Else
                        ' This is the partial last page. Every step repeats the full-page loop, so
                        ' any change to one loop must be made to the other.
                        For i As Integer = pageRow * pageNo To rowCount - 1
                            If .Rows(i)("repeatflag").ToString = "0" Then
                                .Rows(i)("repeat") = MessageLanguage.getMessage(Me.GetType(), "ไม่ซ้ำ")
                            ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                                .Rows(i)("repeat") = MessageLanguage.getMessage(Me.GetType(), "ซ้ำ")
                            End If
                            If CInt(.Rows(i)("quantity").ToString) > 1 Then
                                .Rows(i)("expand") = "1"
                            Else
                                .Rows(i)("expand") = "0"
                            End If
                            If .Rows(i)("price").ToString = "" Then
                                .Rows(i)("price") = "0"
                            End If
                            If .Rows(i)("netprice").ToString = "" Then
                                .Rows(i)("netprice") = "0"
                            End If
                            If .Rows(i)("discount").ToString = "" Then
                                .Rows(i)("discount") = "0"
                            End If
                            dgvSuggestion.Rows.Add(New Object() {CStr(False), (i + 1).ToString, .Rows(i)("PRIONAME").ToString, .Rows(i)("acqbibid").ToString, "", .Rows(i)("complete"), .Rows(i)("repeat").ToString, .Rows(i)("ToolTip").ToString, .Rows(i)("CompleteComment").ToString, .Rows(i)("Title").ToString, .Rows(i)("ISBN").ToString, .Rows(i)("FREQDESC").ToString, .Rows(i)("vendor").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString, .Rows(i)("quantity").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), objClass.ConvertShortDate(.Rows(i)("enddate").ToString), .Rows(i)("unitname").ToString, .Rows(i)("expand").ToString, .Rows(i)("upid").ToString, .Rows(i)("locationid").ToString, .Rows(i)("regid").ToString})
                        Next
                    End If
                End With
            End If
            ' Shows the total, for example "/3". The page box is editable only when there is more
            ' than one page.
            lblAllpage.Text = "/" & CStr(pageCount)
            If pageCount > 1 Then
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = True
            Else
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = False
            End If
            ' First and Prev are off on page 0. These Enabled states are what keep the Prev and
            ' First handlers from going below page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay on while rows remain past this page. Example with 45 rows and 20
            ' per page: page 1 gives 40 < 45, so they are on; page 2 gives 60, so they are off.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            ' Any failure in drawing the page ends here, and the grid may be left partly filled.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 12, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail panel for the current ACQBIBID. Every returned row writes the same
    ''' controls, so when several rows come back the last one's values remain. No rows leaves the
    ''' controls untouched.
    ''' </summary>
    Private Sub Load_Detail()

        Dim SRLDT As DataTable
        Try
            SRLDT = New DataTable
            SRLDT = objAcqSrl.QueryAcqItemExtend(status, ACQBIBID, "9999", "9999", "9999", 999, "", False, False)
            If SRLDT Is Nothing OrElse SRLDT.Rows.Count = 0 Then

            Else
                For Each dr As DataRow In SRLDT.Rows
                    ' SelectValue is given the id read from the row for each combo box.
                    SelectValue(cmbMatType, dr("mattypeid").ToString)
                    txtTitle.Text = dr("title").ToString
                    txtISSN.Text = dr("isbn").ToString
                    SelectValue(cmbFreq, dr("freqid").ToString)
                    SelectValue(cmbPublisher, dr("publisherid").ToString)
                    SelectValue(cmbLanguage, dr("langcode").ToString)
                    SelectValue(cmbPriority, dr("PRIOID").ToString)
                    ' A blank price, net price or fee is shown as 0, as the grid loader does.
                    txtPrice.Text = CDbl(If(dr("price").ToString = "", "0", dr("price").ToString)).ToString("#,##0.00")
                    txtNetprice.Text = CDbl(If(dr("netprice").ToString = "", "0", dr("netprice").ToString)).ToString("#,##0.00")
                    txtReason.Text = dr("reason").ToString

                    ' The approver's name and email are both looked up from the row's PATRONID.
                    txtApprover.Text = objClass.GetUserNameByMemberid(dr("PATRONID").ToString)
                    txtEmail.Text = objClass.GetUserEmailbyMemberid(dr("PATRONID").ToString)
                    ' BudgetID is set from the row's upid, so it follows whichever item was last
                    ' loaded.
                    BudgetID = dr("upid").ToString
                    txtSuggestDate.Text = objResource.QuerySuggestionDate(2, "", ACQBIBID)
                    txtRepeat.Text = dr("repeatnote").ToString
                    txtYear.Text = dr("startyear").ToString
                    txtNumyear.Text = dr("numyear").ToString
                    txtStartIssue.Text = dr("startissue").ToString
                    txtFee.Text = CDbl(If(dr("fee").ToString = "", "0", dr("fee").ToString)).ToString("#,##0.00")
                    txtVendor.Text = objAcqSrl.GetVendorName(dr("svdid").ToString)
                    txtMemberno.Text = dr("memberno").ToString
                    Dim memberflag As String = ""
                    ' memberflag "0" shows red text and "1" shows green text. Any other value
                    ' clears the status text but keeps the previous colour.
                    If dr("memberflag").ToString = "0" Then
                        memberflag = MessageLanguage.getMessage(Me.GetType(), "ยกเลิกการเป็นสมาชิก")
                        txtStatus.ForeColor = Color.Red
                    End If
                    If dr("memberflag").ToString = "1" Then
                        memberflag = MessageLanguage.getMessage(Me.GetType(), "เป็นสมาชิกปัจจุบัน")
                        txtStatus.ForeColor = Color.Green
                    End If
                    txtStatus.Text = memberflag
                    Dim enddate As String = ""
                    ' A blank end date stays blank and is not passed to ConvertShortDate.
                    If dr("enddate").ToString <> "" Then
                        enddate = objClass.ConvertShortDate(dr("enddate").ToString)
                    Else
                        enddate = ""
                    End If
                    txtEnddate.Text = enddate

                Next

            End If
        Catch ex As Exception
            ' Failures while loading the detail are reported with their own code in the message.
            ' The controls keep whatever was already set before the failure.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 13, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        ' Toggles the search condition panel between shown and hidden.
        If pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If

    End Sub

    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        Dim retBool As Boolean
        ' Only officers allowed by GetPosSuggestByOfficerid may add items. Any other officer gets
        ' a warning and no dialog.
        retBool = objPolicy.GetPosSuggestByOfficerid(Users.UserID)
        If retBool = True Then
            Dim frmAddSrlItem As New FrmAddSrlItem(2, 2, FrmAddSrlItem.EditMode.add, "")
            ' The list is re-queried and reset to page 0 only when the add dialog returns OK.
            If frmAddSrlItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Query_Serial(status)
                Load_ACQITEM(0)
            End If
        Else
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "คุณไม่มีสิทธิ์ในการเสนอหรือแนะนำรายการทรัพยากร vbCrLf โปรดติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Collapses or expands the detail panel; ImageIndex 1 marks it collapsed and 0 marks it shown.
    ''' While editing, Yes returns to the edit without toggling. No toggles the panel, drops edit
    ''' mode and makes the detail read-only again.
    ''' </summary>
    Private Sub lblSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If editmode = True Then
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else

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
                End If
            Else
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
            End If

            ' Every path, including the Catch, puts the cursor back to Default.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits a pending checkbox edit, so the cell values read below match what
            ' the user just clicked.
            dgvSuggestion.EndEdit()
            Dim i As Integer
            If dgvSuggestion.Rows.Count > 0 Then
                For i = 0 To dgvSuggestion.RowCount - 1
                    If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                        Continue For
                    End If
                    If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = True Then

                    End If
                Next
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Makes the check column act as a single choice. Every row is unchecked first, so the current
    ''' row then reads False and is always set to True.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            For i As Integer = 0 To dgvSuggestion.RowCount - 1
                dgvSuggestion.Rows(i).Cells("ColCheck").Value = False
            Next
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selection changes, including those caused by redrawing the grid, reload the detail. A
    ''' missing current row throws and is silently ignored by the empty Catch.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.SelectionChanged
        Try
            ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
            Load_Detail()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the detail fields between read-only (View) and editable (Edit). Only the direct
    ''' children of TableLayoutPanel10 are changed; controls nested deeper keep their state. Any
    ''' other mode changes nothing.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        If mode = GlobalVar.EditMode.View Then
            For Each ctr As Control In TableLayoutPanel10.Controls
                If TypeOf (ctr) Is TextBox Then
                    Dim mTxt As TextBox
                    mTxt = DirectCast(ctr, TextBox)
                    mTxt.BackColor = SystemColors.Control
                    mTxt.ReadOnly = True
                    mTxt.BorderStyle = BorderStyle.FixedSingle
                End If
                If TypeOf (ctr) Is ComboBox Then
                    Dim mCbo As ComboBox
                    mCbo = DirectCast(ctr, ComboBox)
                    mCbo.Enabled = False
                End If
                If TypeOf (ctr) Is Button Then
                    Dim mBtn As Button
                    mBtn = DirectCast(ctr, Button)
                    mBtn.Enabled = False
                End If
            Next
        ElseIf mode = GlobalVar.EditMode.Edit Then

            For Each ctr As Control In TableLayoutPanel10.Controls
                If TypeOf (ctr) Is TextBox Then
                    Dim mTxt As TextBox
                    mTxt = DirectCast(ctr, TextBox)
                    mTxt.BackColor = SystemColors.Window
                    mTxt.ReadOnly = False
                    mTxt.BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf (ctr) Is ComboBox Then
                    Dim mCbo As ComboBox
                    mCbo = DirectCast(ctr, ComboBox)
                    mCbo.Enabled = True
                End If
                If TypeOf (ctr) Is Button Then
                    Dim mBtn As Button
                    mBtn = DirectCast(ctr, Button)
                    mBtn.Enabled = True
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens the detail in edit mode. Setting editmode makes lblSplit_Click ask before the panel is
    ''' toggled.
    ''' </summary>
    Private Sub tsbEditDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditDetail.Click
        If dgvSuggestion.Rows.Count = 0 Then
            Exit Sub
        Else
            editmode = True
            SplitContainer1.Panel2Collapsed = False
            ' This runs before Load_Detail, so the loaded material type replaces the first list
            ' entry.
            cmbMatType.SelectedIndex = 0
            Load_Detail()

            ' The fields are unlocked only after Load_Detail has filled them.
            ClearControl(GlobalVar.EditMode.Edit)

        End If

    End Sub

    ''' <summary>
    ''' Leaves edit mode by reloading the stored detail over any typed changes and locking the
    ''' fields.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editmode = False
        Load_Detail()
        ClearControl(GlobalVar.EditMode.View)
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        ' The query runs before the grid is redrawn from page 0.
        Query_Serial(status)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Rebuilds List from scratch on each call. It holds the ColACQBIBID of every row whose check
    ''' cell is True, in grid order.
    ''' </summary>
    Private Sub Select_List()
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) = True Then
                List.Add(row.Cells("ColACQBIBID").Value.ToString)
            End If
        Next

    End Sub

    ''' <summary>
    ''' With nothing checked, the user is warned.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgvSuggestion.RowCount = 0 Then
            Exit Sub
        End If
        Select_List()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการยกเลิกการออกใบสมัครสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else

        End If

    End Sub
    ''' <summary>
    ''' Prints the renewal document for the first checked row. If the user confirms the document
    ''' with OK, that row's item is updated and the views are refreshed.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click, btnPrint.Click
        If dgvSuggestion.RowCount = 0 Then
            Exit Sub
        End If
        Select_List()
        ' List holds the checked rows. The document and the update below use the ACQBIBID of the
        ' first checked row.
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการออกใบต่ออายุสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            Dim docData As New DataTable
            ' Only the first checked id is used, even when several rows are checked.
            Dim printId As String = List(0).ToString

            ' The "en" culture picks the EN template; any other culture picks the TH template.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                docData = objDoc.GetDocument("journalrenew", "journalrenew-EN", True, printId, "", CInt(status), "", acqSort.Defaultvalue)
            Else
                docData = objDoc.GetDocument("journalrenew", "journalrenew-TH", True, printId, "", CInt(status), "", acqSort.Defaultvalue)
            End If
            Dim showDoc As New FrmShowDocument(docData, FrmShowDocument.Doc.JExtend)
            If showDoc.ShowDialog = DialogResult.OK Then
                Dim objExec As New DbExecute
                Try
                    Dim srlid As String
                    ' Looks up the acqitemid of the printed acqbibid. CLng makes the id numeric
                    ' before it is joined into the SQL text, and a value that cannot convert
                    ' throws into the Catch.
                    strSQL = "select i.acqitemid"
                    strSQL &= " from lib_acqitem i,lib_acqbib b"
                    strSQL &= " where i.acqbibid=b.acqbibid"
                    strSQL &= " and i.acqbibid=" & CLng(printId)
                    srlid = ""
                    srlid = objExec.GetResult(strSQL)
                    ' The update uses the id from the query above. A blank or non-numeric result
                    ' makes CLng throw before the update runs.
                    strSQL = "update lib_acqitem set processid=905,SRLSTATUS=4"
                    strSQL &= " where acqitemid=" & CLng(srlid)
                    objExec.Execute(strSQL)
                    ' The list is re-queried and reset to page 0 so that it reflects the new
                    ' status.
                    Query_Serial(status)
                    Load_ACQITEM(0)
                    ' Only inside FrmAcqSrlExtend, TabPage2 is refilled with a new UcManageExtend
                    ' and the tab at index 2 is selected.
                    If Me.ParentForm.Name = "FrmAcqSrlExtend" Then
                        CType(Me.ParentForm, FrmAcqSrlExtend).TabPage2.Controls.Clear()
                        Dim ucManage As New UcManageExtend
                        ucManage.Dock = DockStyle.Fill
                        CType(Me.ParentForm, FrmAcqSrlExtend).TabPage2.Controls.Add(ucManage)
                        CType(Me.ParentForm, FrmAcqSrlExtend).TabControl1.SelectTab(2)
                    End If
                Catch ex As Exception
                    ' Failures in the lookup, update or refresh are reported with this code.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 14, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            End If


        End If

    End Sub

    ''' <summary>
    ''' Runs the search query and shows its first page.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Query_SearchSerial(status)
        Load_ACQITEM(0)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        ' Enter in the search box runs the same search as btnSearch and shows a wait cursor
        ' meanwhile.
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Query_SearchSerial(status)
                Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Prev is enabled only when pageNo > 0, so this does not go below 0 through the button.
        pageNo -= 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        pageNo += 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click

        ' Jumps to the last zero-based page. Example: with pageCount 3 this loads page 2.
        pageNo = pageCount - 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                ' The box shows a one-based page, so typing 3 loads page 2. A typed 0 is raised to
                ' page 0 by Math.Max. Text that does not parse leaves the grid as it is.
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ACQITEM(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress

        Dim nKeyAsc = Asc(e.KeyChar)

        Select Case nKeyAsc
            Case 0 To 31
                '   Special keys (Tab, Backspace...)
                Exit Sub
            Case 48 To 57
                '   0..9, OK
                Exit Sub
            Case 127
                '   Delete key
                Exit Sub
        End Select
        ' Any other character is swallowed, so only digits and control keys reach the page box.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Runs on every index change of cmbListNum. A new page size changes pageCount, so the view
    ''' restarts at page 0. Example: page 2 at 20 rows per page does not exist at 50 rows per page
    ''' when there are 45 rows.
    ''' </summary>
    Private Sub cmbListNum_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged

        If dgvSuggestion.RowCount = 0 Then
            Exit Sub
        Else
            pageNo = 0
            Load_ACQITEM(pageNo)
        End If
    End Sub

    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        Dim frm As DlgCurrency
        frm = New DlgCurrency
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If

    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.MouseHover
        ' The tooltip text is fixed English and is not passed through MessageLanguage.
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub

End Class
