' Searches acquisition item records with a set of filter combo boxes and shows the result in a
' paged grid. When a grid row is selected, the detail panel shows that record in an editor control
' chosen by its material type. Checked rows can be passed to a document-creation dialog. The
' constructor and Refresh fill the combos first. A search (button, Enter key or page-size change)
' runs Query_AcqItem, which stores the result in SGDT and rowCount, and then calls Load_ACQITEM to
' copy one page into dgvSuggestion, so Query_AcqItem must always run before paging. Selecting a
' row runs Load_Detail, while btnMail runs Select_ACQITEMIDList before opening the dialog.
Imports BelsaVik.Database
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Member

Public Class UcResourceSearch
    ''' <summary>
    ''' Form number used as the second segment of every error code shown by the loaders and search
    ''' methods, in the pattern "06.formID.n.1".
    ''' </summary>
    Private formID As Integer = GlobalVar._UcResourceSearch
    Private objResource As New Resource
    Private strSQL As String = ""
    ''' <summary>
    ''' Comma-joined item ids built by btnMail_Click from List and passed to the document dialog.
    ''' </summary>
    Private SGIDList As String = ""
    ''' <summary>
    ''' Acquisition item ids gathered from the checked grid rows by Select_ACQITEMIDList and read by
    ''' btnMail_Click.
    ''' </summary>
    Private List As New ArrayList
    ''' <summary>
    ''' Paging state shared by Load_ACQITEM and the navigation buttons: pageRow is rows per page
    ''' from cmbListNum, rowCount is the row total of SGDT, pageNo is zero-based and pageCount is
    ''' the number of pages.
    ''' </summary>
    Private pageRow, pageCount, rowCount, pageNo As Integer
    ''' <summary>
    ''' Last search result. Query_AcqItem replaces it and adds the "repeat" and "expand" columns,
    ''' which Load_ACQITEM fills in only for the rows of pages it actually shows.
    ''' </summary>
    Private SGDT As New DataTable
    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private countDT As New DataTable
    Private BudgetID As String = ""
    Private PriceList As New ArrayList
    Private BudgetList As New ArrayList
    Private ACQITEMID As String = ""
    ''' <summary>
    ''' Bibliographic id of the current grid row, set by dgvSuggestion_SelectionChanged and used by
    ''' Load_Detail as its only query key.
    ''' </summary>
    Private ACQBIBID As String = ""
    Private APVFlag As String = "0"
    Private _rStatus As Integer
    Private UPID As String = ""
    ''' <summary>
    ''' Holds a predicate fragment rather than a plain id: " is null" or "=" followed by the budget
    ''' unit id, passed on to QueryAcqItemIDFromAcqBibID.
    ''' </summary>
    Private ITEMUPID As String = ""
    ''' <summary>
    ''' Search text after ReTextToInsert. The cell painters highlight this value in the title
    ''' column.
    ''' </summary>
    Private currentKey As String = ""
    ''' <summary>
    ''' Stays False until the first search. Until then the grid paints its cells the default way.
    ''' </summary>
    Dim ModeSearch As Boolean = False
    Dim PCSID As String = ""
    Dim MEMBERID As String = ""
    Dim FstMember As String = ""
    ''' <summary>
    ''' Patron of the first checked row. Select_ACQITEMIDList compares every other checked row
    ''' against it, and btnMail passes it to the document dialog.
    ''' </summary>
    Dim mainMember As String = ""
    Private objSerial As UserControl
    ''' <summary>
    ''' Detail editors hosted in pnlDetail. Load_Detail and ClearControl dispose the previous
    ''' instance of the same type before creating a new one.
    ''' </summary>
    Private objBook As UserControl
    Private objComputer As UserControl
    Private objMap As UserControl

    Public Sub New()
        InitializeComponent()
        ' Starts with the detail panel hidden. lblSplit_Click toggles it.
        SplitContainer1.Panel2Collapsed = True
        ' The grid is still empty here, so the SelectedIndexChanged handler returns without
        ' running a query.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        ' Calls the overridden Refresh below, which reloads the combo lists from the database
        ' instead of repainting.
        Me.Refresh()
    End Sub

    Public Overrides Sub Refresh()
        ' Each loader catches its own exception and shows a numbered message, so one failing
        ' lookup does not stop the others from loading.
        Load_MaterialType()
        Load_location()
        Load_BudgetSearch()
        Load_ProcessStatus()
        Load_CycleSearch()
        Load_PatronSearch()
        Load_SearchPriority()
    End Sub

    Private Sub Load_SearchPriority()
        Try
            Dim objDb As New DbExecute
            Dim dtPrio As New DataTable
            ' The priority SQL comes from the policy object and runs through DbExecute.GetRows.
            strSQL = objPolicy.Priority()
            dtPrio = objDb.GetRows(strSQL)
            ' The list is bound only when the query returns rows. With no rows the priority combo
            ' stays unbound.
            If dtPrio.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dtPrio.NewRow
                ' The appended entry uses 9999, the same value Query_AcqItem takes as its default
                ' for each filter, and it is selected so a fresh search starts from that value.
                dr("PRIOID") = "9999"
                dr("PRIONAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtPrio.Rows.Add(dr)
                Me.cmbSPrio.DataSource = dtPrio
                Me.cmbSPrio.DisplayMember = dtPrio.Columns("PRIONAME").ToString
                Me.cmbSPrio.ValueMember = dtPrio.Columns("PRIOID").ToString
                SelectValue(Me.cmbSPrio, "9999")
            End If
        Catch ex As Exception
            ' Error code example: with third segment 1 this reads "06.<formID>.1.1". Each loader
            ' uses its own third number, from 1 to 7, the search uses 8, paging uses 9 and the
            ' detail loader uses 10.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_PatronSearch()
        Try
            Dim dt As New DataTable
            ' Both branches below append the same 9999 entry, so the patron combo is always bound,
            ' even to an otherwise empty table.
            dt = objPolicy.QueryPatronSearch("99999", False)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbPatron.DataSource = dt
                Me.cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                Me.cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(Me.cmbPatron, "9999")
            Else
                ' With an empty result the combo holds only the appended 9999 entry.
                Dim dr As DataRow
                dr = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbPatron.DataSource = dt
                Me.cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                Me.cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(Me.cmbPatron, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            ' No catch-all entry is added here. The first material type is selected, and
            ' Load_Detail and ClearControl choose the editor from this combo's value.
            dt = objResource.MatType()
            If dt.Rows.Count > 0 Then
                Me.cmbMatType.DataSource = dt
                Me.cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                Me.cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                Me.cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_BudgetSearch()
        Try
            Dim dt As New DataTable
            ' As with patrons, both branches bind the budget combo, so a 9999 entry exists even
            ' when no budget units are returned.
            dt = objPolicy.QueryBudgetSearch("", "")
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dt.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbSearchBudget.DataSource = dt
                Me.cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                Me.cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                SelectValue(Me.cmbSearchBudget, "9999")
            Else
                Dim dr As DataRow
                dr = dt.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbSearchBudget.DataSource = dt
                Me.cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                Me.cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                SelectValue(Me.cmbSearchBudget, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim objDb As New DbExecute
            strSQL = objPolicy.Location()
            dt = objDb.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmblocation.DataSource = dt
                Me.cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                Me.cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Unlike the other combos, location defaults to the logged-in officer's location,
                ' not to 9999.
                SelectValue(Me.cmblocation, objClass.GetOfficerLocation(Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_ProcessStatus()
        Try
            Dim dt As New DataTable
            ' Both branches bind the status combo with a 9999 entry, so btnSearch can always read
            ' its SelectedValue.
            dt = objPolicy.QueryProcessStatus()
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dt.NewRow
                dr("PCSID") = "9999"
                dr("PROCESSNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbStatus.DataSource = dt
                Me.cmbStatus.DisplayMember = dt.Columns("PROCESSNAME").ToString
                Me.cmbStatus.ValueMember = dt.Columns("PCSID").ToString
                SelectValue(Me.cmbStatus, "9999")
            Else
                Dim dr As DataRow
                dr = dt.NewRow
                dr("PCSID") = "9999"
                dr("PROCESSNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbStatus.DataSource = dt
                Me.cmbStatus.DisplayMember = dt.Columns("PROCESSNAME").ToString
                Me.cmbStatus.ValueMember = dt.Columns("PCSID").ToString
                SelectValue(Me.cmbStatus, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    Private Sub Load_CycleSearch()
        Try
            Dim dt As New DataTable
            Dim objDb As New DbExecute
            ' Cycles come from raw SQL run through DbExecute. Both branches bind the combo with a
            ' 9999 entry.
            strSQL = objPolicy.QuerySuggestCycle()
            dt = objDb.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                dr = dt.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbCycle.DataSource = dt
                Me.cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
                Me.cmbCycle.ValueMember = dt.Columns("CYCID").ToString
                SelectValue(Me.cmbCycle, "9999")

            Else
                Dim dr As DataRow
                dr = dt.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                Me.cmbCycle.DataSource = dt
                Me.cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
                Me.cmbCycle.ValueMember = dt.Columns("CYCID").ToString
                SelectValue(Me.cmbCycle, "9999")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the search and leaves its result in SGDT and rowCount. It also updates the grid caption
    ''' count and turns the edit and export buttons on or off. Callers must call Load_ACQITEM
    ''' afterwards to show a page.
    ''' </summary>
    Public Function Query_AcqItem(ByVal status As String, _
                                  Optional ByVal acqbibid As String = "", _
                                  Optional ByVal searchtype As Integer = 0, _
                                  Optional ByVal keyword As String = "", _
                                  Optional ByVal locationid As String = "9999", _
                                  Optional ByVal budgetid As String = "9999", _
                                  Optional ByVal cycle As String = "9999", _
                                  Optional ByVal patron As String = "9999", _
                                  Optional ByVal datefrom As String = "", _
                                  Optional ByVal dateto As String = "", _
                                  Optional ByVal prio As String = "9999" _
                                  ) As DataTable
        Try
            SGDT = New DataTable
            ' The trailing arguments "9999", False, "" and acqSort.Defaultvalue are fixed for
            ' every search from this control.
            SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, "9999", False, "", acqSort.Defaultvalue)
            ' An empty or Nothing result sets rowCount to 0 and disables editing and export.
            ' Load_ACQITEM then only clears the grid.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ประวัติรายการทรัพยากร ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False

            Else
                ' These two text columns are filled in page by page inside Load_ACQITEM before the
                ' rows are copied to the grid.
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ประวัติรายการทรัพยากร ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Copies one zero-based page of SGDT into the grid and then sets the navigation controls.
    ''' Example: 45 rows with 20 per page gives pageCount = Ceiling(2.25) = 3. Page 0 shows rows 0
    ''' to 19, and page 2 fails the full-page test (59 &lt; 45 is false), so it shows rows 40 to 44.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            ' The page size is read from the combo's selected item each time, so a new page size
            ' takes effect on the next page load.
            pageRow = CInt(cmbListNum.SelectedItem)
            ' VB's "/" divides as Double, so Ceiling rounds up a partial page. With rowCount 0,
            ' pageCount is 0 and the label reads "/0".
            pageCount = Math.Ceiling(rowCount / pageRow)
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With SGDT
                    ' True when the whole page lies inside the result: the last index on the page,
                    ' pageRow*(pageNo+1)-1, must be below rowCount.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then
                        For i As Integer = pageRow * pageNo To pageRow * (pageNo + 1) - 1

                            ' Flags "0" and "1" become localized labels. Any other value leaves
                            ' the repeat column as it was.
                            If .Rows(i)("repeatflag").ToString = "0" Then
                                .Rows(i)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                                .Rows(i)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            ' A quantity above 1 marks the row as expandable, and
                            ' Select_ACQITEMIDList reads that mark back from the Colexpand cell.
                            ' An empty quantity makes CInt throw, which ends in the error message
                            ' numbered 9.
                            If CInt(.Rows(i)("quantity").ToString) > 1 Then
                                .Rows(i)("expand") = "1"
                            Else
                                .Rows(i)("expand") = "0"
                            End If

                            ' Blank prices are written back into SGDT as "0" so the CDbl
                            ' formatting below does not fail. A blank net price copies the price.
                            If .Rows(i)("price").ToString = "" Then .Rows(i)("price") = "0"
                            If .Rows(i)("netprice").ToString = "" Then .Rows(i)("netprice") = .Rows(i)("price").ToString

                            ' Argument order must match the grid's column order. The first cell is
                            ' the unchecked box and the second is the 1-based absolute row number,
                            ' so with 20 rows per page, page 1 shows 21 to 40. The title lands at
                            ' index 9, the column the cell painters highlight.
                            dgvSuggestion.Rows.Add(CStr(False), _
                                                   (i + 1).ToString, _
                                                   .Rows(i)("PRIONAME").ToString, _
                                                   .Rows(i)("acqbibid").ToString, _
                                                   "", _
                                                   .Rows(i)("complete"), _
                                                   .Rows(i)("repeat").ToString, _
                                                   .Rows(i)("ToolTip").ToString, _
                                                   .Rows(i)("CompleteComment").ToString, _
                                                   .Rows(i)("itemTitle").ToString, _
                                                   .Rows(i)("ISBN").ToString, _
                                                   .Rows(i)("PUBLISHER").ToString, _
                                                   .Rows(i)("year").ToString, _
                                                   .Rows(i)("edition").ToString, _
                                                   .Rows(i)("quantity").ToString, _
                                                   CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), _
                                                   .Rows(i)("unitname").ToString, _
                                                   .Rows(i)("expand").ToString, _
                                                   .Rows(i)("upid").ToString, _
                                                   .Rows(i)("PCSDETAILTHAI").ToString, _
                                                   .Rows(i)("processid").ToString, _
                                                   .Rows(i)("patronid") _
                                                   )

                        Next
                    Else

                        ' Last, partial page: runs from the page's first index to the final row.
                        ' It applies the same per-row fill-in as the full-page loop.
                        For i As Integer = pageRow * pageNo To rowCount - 1

                            If .Rows(i)("repeatflag").ToString = "0" Then
                                .Rows(i)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                                .Rows(i)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If

                            If CInt(.Rows(i)("quantity").ToString) > 1 Then
                                .Rows(i)("expand") = "1"
                            Else
                                .Rows(i)("expand") = "0"
                            End If

                            If .Rows(i)("price").ToString = "" Then .Rows(i)("price") = "0"
                            If .Rows(i)("netprice").ToString = "" Then .Rows(i)("netprice") = .Rows(i)("price").ToString

                            dgvSuggestion.Rows.Add(CStr(False), _
                                                   (i + 1).ToString, _
                                                   .Rows(i)("PRIONAME").ToString, _
                                                   .Rows(i)("acqbibid").ToString, _
                                                   "", _
                                                   .Rows(i)("complete"), _
                                                   .Rows(i)("repeat").ToString, _
                                                   .Rows(i)("ToolTip").ToString, _
                                                   .Rows(i)("CompleteComment").ToString, _
                                                   .Rows(i)("itemTitle").ToString, _
                                                   .Rows(i)("ISBN").ToString, _
                                                   .Rows(i)("PUBLISHER").ToString, _
                                                   .Rows(i)("year").ToString, _
                                                   .Rows(i)("edition").ToString, _
                                                   .Rows(i)("quantity").ToString, _
                                                   CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), _
                                                   .Rows(i)("unitname").ToString, _
                                                   .Rows(i)("expand").ToString, _
                                                   .Rows(i)("upid").ToString, _
                                                   .Rows(i)("PCSDETAILTHAI").ToString, _
                                                   .Rows(i)("processid").ToString, _
                                                   .Rows(i)("patronid").ToString _
                   )

                        Next
                    End If

                End With
            End If

            ' The total page count is shown after a slash next to the editable page box.
            lblAllpage.Text = "/" & CStr(pageCount)

            ' The page box shows the 1-based page and can be typed in only when there is more than
            ' one page.
            If pageCount > 1 Then
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = True
            Else
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = False
            End If


            ' First and Previous are disabled on page 0, which keeps pageNo from going below zero
            ' through those buttons.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled while rows remain past this page. Example: 45 rows at 20
            ' per page, page 1 gives 40 < 45, so they are enabled; page 2 gives 60 < 45, so they
            ' are disabled.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected bibliographic record into the side fields and the editor. The query
    ''' passes 9999 for every filter except ACQBIBID. Each returned row overwrites the same fields
    ''' and rebuilds the editor, so with several rows the last one stays on screen.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            Dim dt As New DataTable
            dt = objResource.QueryAcqItem("9999", ACQBIBID, 0, "", "9999", "9999", "9999", "9999", "", "", "9999", "9999", False, "", acqSort.Defaultvalue)

            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1

                    ' Set first, because the Select Case below chooses the editor from
                    ' cmbMatType.SelectedValue.
                    SelectValue(Me.cmbMatType, dt.Rows(i)("MATTYPEID").ToString)
                    Me.txtApprover.Text = objClass.GetUserNameByMemberid(dt.Rows(i)("PATRONID").ToString)
                    Me.txtEmail.Text = objClass.GetUserEmailbyMemberid(dt.Rows(i)("PATRONID").ToString)
                    BudgetID = dt.Rows(i)("upid").ToString
                    ' The suggestion date is looked up by bibliographic id, so every row of the
                    ' loop gets the same date.
                    Me.txtSuggestDate.Text = objResource.QuerySuggestionDate(2, "", ACQBIBID)
                    Me.txtRepeat.Text = dt.Rows(i)("repeatnote").ToString

                    ' Budget fields are filled only when the row has a budget unit id. DBNull
                    ' amounts show "0.00", and a row without a budget clears all five boxes.
                    If BudgetID <> "" Then
                        Me.txtBName.Text = dt.Rows(i)("unitname").ToString
                        Me.txtBCode.Text = dt.Rows(i)("unitcode").ToString

                        If Not IsDBNull(dt.Rows(i)("AMOUNT")) Then
                            Me.txtBAmount.Text = CDbl(dt.Rows(i)("AMOUNT").ToString).ToString("#,##0.00")
                        Else
                            Me.txtBAmount.Text = "0.00"
                        End If
                        If Not IsDBNull(dt.Rows(i)("BALANCE")) Then
                            Me.txtBBalance.Text = CDbl(dt.Rows(i)("BALANCE").ToString).ToString("#,##0.00")
                        Else
                            Me.txtBBalance.Text = "0.00"
                        End If
                        If Not IsDBNull(dt.Rows(i)("BALANCETEMP")) Then
                            Me.txtBBalanceTemp.Text = CDbl(dt.Rows(i)("BALANCETEMP").ToString).ToString("#,##0.00")
                        Else
                            Me.txtBBalanceTemp.Text = "0.00"
                        End If
                    Else
                        Me.txtBName.Text = ""
                        Me.txtBCode.Text = ""
                        Me.txtBAmount.Text = ""
                        Me.txtBBalance.Text = ""
                        Me.txtBBalanceTemp.Text = ""
                    End If

                    ' Material type "1" uses UcBook, "4" uses UcMap, and "3", "5", "6" and "7" use
                    ' UcComputerFile. Any other value leaves pnlDetail as it was.
                    Select Case cmbMatType.SelectedValue.ToString
                        Case "1"
                            Try
                                ' The panel is emptied, the old book editor is disposed and a new
                                ' view-mode one is docked in. Errors here are swallowed, so the
                                ' fill loop below still runs on whatever the panel holds.
                                pnlDetail.Controls.Clear()

                                If Not objBook Is Nothing Then
                                    Me.pnlDetail.Controls.Clear()
                                    objBook.Dispose()
                                End If
                                objBook = New UcBook("view")
                                Me.pnlDetail.Size = objBook.Size
                                Me.pnlDetail.Controls.Add(objBook)
                                objBook.Dock = DockStyle.Fill
                            Catch ex As Exception
                            End Try
                            ' Fills the editor by walking the panel's controls. The CType to
                            ' UcBook relies on the panel holding only the editor just added.
                            For Each ctl As Control In Me.pnlDetail.Controls
                                If TypeOf ctl Is UserControl Then
                                    With CType(ctl, UcBook)
                                        .txtBookTitle.Text = dt.Rows(i)("TITLE").ToString
                                        .txtAuthor.Text = dt.Rows(i)("AUTHOR").ToString
                                        .txtISBN.Text = dt.Rows(i)("ISBN").ToString
                                        .txtEdition.Text = dt.Rows(i)("EDITION").ToString
                                        .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                        .txtYear.Text = dt.Rows(i)("YEAR").ToString

                                        ' An empty publisher id selects the 9999 publisher entry.
                                        If dt.Rows(i)("PUBLISHERID").ToString = "" Then
                                            SelectValue(.cmbPublisher, "9999")
                                        Else
                                            SelectValue(.cmbPublisher, dt.Rows(i)("PUBLISHERID").ToString)
                                        End If
                                        SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                        SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                        .txtQuantity.Text = dt.Rows(i)("quantity").ToString
                                        .txtReason.Text = dt.Rows(i)("REASON").ToString

                                        ' Prices are formatted only when not DBNull. Otherwise the
                                        ' new editor keeps its initial text.
                                        If Not IsDBNull(dt.Rows(i)("PRICE")) Then .txtPrice.Text = CDbl(dt.Rows(i)("PRICE").ToString).ToString("#,##0.00")
                                        If Not IsDBNull(dt.Rows(i)("NETPRICE")) Then .txtNetprice.Text = CDbl(dt.Rows(i)("NETPRICE").ToString).ToString("#,##0.00")
                                    End With
                                End If
                            Next
                        ' The map editor gets the same fields as the book editor plus system
                        ' requirements and media type.
                        Case "4"
                            Try
                                pnlDetail.Controls.Clear()

                                If Not objMap Is Nothing Then
                                    Me.pnlDetail.Controls.Clear()
                                    objMap.Dispose()
                                End If
                                ' A new view-mode map editor replaces any previous one. Errors in
                                ' this block are swallowed like in the book case.
                                objMap = New UcMap("view")
                                Me.pnlDetail.Size = objMap.Size
                                Me.pnlDetail.Controls.Add(objMap)
                                objMap.Dock = DockStyle.Fill
                            Catch ex As Exception
                            End Try
                            For Each ctl As Control In Me.pnlDetail.Controls
                                If TypeOf ctl Is UserControl Then
                                    With CType(ctl, UcMap)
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

                                        If Not IsDBNull(dt.Rows(i)("PRICE")) Then .txtPrice.Text = CDbl(dt.Rows(i)("PRICE").ToString).ToString("#,##0.00")
                                        If Not IsDBNull(dt.Rows(i)("NETPRICE")) Then .txtNetprice.Text = CDbl(dt.Rows(i)("NETPRICE").ToString).ToString("#,##0.00")

                                        ' System requirements and media type exist only on the map
                                        ' and computer-file editors.
                                        .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                        SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)
                                    End With
                                End If
                            Next
                        ' Material types 3, 5, 6 and 7 share the computer-file editor.
                        Case "3", "5", "6", "7"
                            Try
                                pnlDetail.Controls.Clear()

                                If Not objComputer Is Nothing Then
                                    Me.pnlDetail.Controls.Clear()
                                    objComputer.Dispose()
                                End If
                                ' A new view-mode computer-file editor replaces any previous one,
                                ' sized from the control before docking.
                                objComputer = New UcComputerFile("view")
                                Me.pnlDetail.Size = objComputer.Size
                                Me.pnlDetail.Controls.Add(objComputer)
                                objComputer.Dock = DockStyle.Fill
                            Catch ex As Exception
                            End Try
                            For Each ctl As Control In Me.pnlDetail.Controls
                                If TypeOf ctl Is UserControl Then
                                    With CType(ctl, UcComputerFile)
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

                                        If Not IsDBNull(dt.Rows(i)("PRICE")) Then .txtPrice.Text = CDbl(dt.Rows(i)("PRICE").ToString).ToString("#,##0.00")
                                        If Not IsDBNull(dt.Rows(i)("NETPRICE")) Then .txtNetprice.Text = CDbl(dt.Rows(i)("NETPRICE").ToString).ToString("#,##0.00")

                                        .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                        SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)
                                    End With
                                End If
                            Next
                    End Select
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the editor for the current material type in the given mode, passing "edit", "new"
    ''' or "view" to its constructor. Unlike Load_Detail, it empties pnlDetail only when an editor
    ''' of the same type already exists, so a first editor is added to whatever the panel already
    ''' holds.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' CInt on the combo value means types 1, 4 and 3/5/6/7 are compared as numbers here, while
        ' Load_Detail compares them as strings.
        Select Case CInt(Me.cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    If Not objBook Is Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    ' Each mode maps to the matching constructor string. Errors anywhere in the
                    ' block are swallowed.
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New UcBook("edit")
                        Case GlobalVar.EditMode.[New]
                            objBook = New UcBook("new")
                        Case GlobalVar.EditMode.View
                            objBook = New UcBook("view")
                    End Select
                    Me.pnlDetail.Size = objBook.Size
                    Me.pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill

                Catch ex As Exception
                End Try
            Case 4
                Try
                    If Not objMap Is Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objMap = New UcMap("edit")
                        Case GlobalVar.EditMode.[New]
                            objMap = New UcMap("new")
                        Case GlobalVar.EditMode.View
                            objMap = New UcMap("view")
                    End Select
                    Me.pnlDetail.Size = objMap.Size
                    Me.pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill

                Catch ex As Exception
                End Try
            Case 3, 5, 6, 7
                Try
                    If Not objComputer Is Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objComputer.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objComputer = New UcComputerFile("edit")
                        Case GlobalVar.EditMode.[New]
                            objComputer = New UcComputerFile("new")
                        Case GlobalVar.EditMode.View
                            objComputer = New UcComputerFile("view")
                    End Select
                    Me.pnlDetail.Size = objComputer.Size
                    Me.pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
        End Select

    End Sub
    ''' <summary>
    ''' Collects the item ids of the checked rows into List. It returns False, and unchecks every
    ''' row and the select-all box, when the checked rows name different suggesting users. It
    ''' returns True otherwise, including when nothing is checked, in which case List is empty and
    ''' btnMail reports it.
    ''' </summary>
    Private Function Select_ACQITEMIDList() As Boolean
        List = New ArrayList
        mainMember = ""

        Dim chk As Integer = 0
        ' First pass: records the suggesting user of the first checked row only. The And on
        ' mainMember = "" stops later rows from overwriting it.
        For Each dr As DataGridViewRow In Me.dgvSuggestion.Rows
            If CBool(dr.Cells(0).Value) And mainMember = "" Then
                chk += 1
                mainMember = dr.Cells("ColUSERSUGGEST").Value.ToString
            End If
        Next

        Dim strPrintedACQBIBID As String = ""
        Dim dtQueryItem As New DataTable
        For Each dr As DataGridViewRow In Me.dgvSuggestion.Rows
            If CBool(dr.Cells(0).Value) Then
                FstMember = dr.Cells("ColUSERSUGGEST").Value.ToString
                ' Second pass: the first checked row with another user aborts the collection. Ids
                ' added before that point stay in List, but btnMail does not use them on a False
                ' return.
                If mainMember <> FstMember Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ทรัพยากรที่เลือกต้องมีผู้แนะนำเป็นคนเดียวกัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Me.ckbAll.Checked = False
                    For Each rowData As DataGridViewRow In Me.dgvSuggestion.Rows
                        rowData.Cells("ColCheck").Value = False
                    Next
                    Return False
                End If
                ' A row that carries its own item id contributes just that id.
                If CBool(dr.Cells(0).Value) And dr.Cells("ColACQITEMID").Value.ToString <> "" Then
                    List.Add(dr.Cells("ColACQITEMID").Value.ToString)
                End If
                ' A row without an item id is resolved through a database lookup by process id,
                ' bibliographic id and budget predicate. The expand-"1" and expand-"0" branches
                ' make the same lookup, so either mark gives the row all its item ids.
                If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "1" Then
                    strPrintedACQBIBID = dr.Cells("ColACQBIBID").Value.ToString
                    ITEMUPID = dr.Cells("Colupid").Value.ToString
                    ' Builds the budget predicate, for example upid "12" becomes "=12" and an
                    ' empty upid becomes " is null".
                    If ITEMUPID = "" Then
                        ITEMUPID = " is null"
                    Else
                        ITEMUPID = "=" & ITEMUPID
                    End If
                    dtQueryItem = objResource.QueryAcqItemIDFromAcqBibID(dr.Cells("Colprocessid").Value.ToString, strPrintedACQBIBID, "", ITEMUPID, "")
                    For i As Integer = 0 To dtQueryItem.Rows.Count - 1
                        List.Add(dtQueryItem.Rows(i)("acqitemid").ToString)
                    Next

                End If

                If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "0" Then
                    strPrintedACQBIBID = dr.Cells("ColACQBIBID").Value.ToString
                    ITEMUPID = dr.Cells("Colupid").Value.ToString
                    If ITEMUPID = "" Then
                        ITEMUPID = " is null"
                    Else
                        ITEMUPID = "=" & ITEMUPID
                    End If
                    dtQueryItem = objResource.QueryAcqItemIDFromAcqBibID(dr.Cells("Colprocessid").Value.ToString, strPrintedACQBIBID, "", ITEMUPID, "")
                    For i As Integer = 0 To dtQueryItem.Rows.Count - 1
                        List.Add(dtQueryItem.Rows(i)("acqitemid").ToString)
                    Next
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Toggles the detail panel and swaps the label's icon: index 1 when collapsed, 0 when shown.
    ''' </summary>
    Private Sub lblSplit_Click(sender As Object, e As EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                Me.lblSplit.ImageIndex = 1
            Else
                SplitContainer1.Panel2Collapsed = False
                Me.lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the search-condition panel.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If pnCondition.Visible = False Then
            pnCondition.Visible = True
        Else
            pnCondition.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' currentKey holds the ReTextToInsert form used for highlighting, while the raw box text is
    ''' passed to the query as the keyword. A new search always opens at page 0.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Call Query_AcqItem(Me.cmbStatus.SelectedValue.ToString, "", cmbSearchType.SelectedIndex, Me.txtSearch.Text, cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", cmbSPrio.SelectedValue.ToString)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Highlights the first case-insensitive match of currentKey in the title column (index 9). It
    ''' takes over the cell's painting, draws a gold box behind the match, and then draws the text
    ''' over it.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        If ModeSearch = True Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso _
                    e.ColumnIndex = 9 Then

                ' Handled = True stops the grid's default painting, so both the background and the
                ' content must be painted here.
                e.Handled = True
                e.PaintBackground(e.CellBounds, True)

                Dim searchTerm As String = currentKey
                If Not String.IsNullOrEmpty(searchTerm) Then
                    Dim cellValue As String = e.FormattedValue.ToString()
                    Dim matchPosition As Integer = _
                            cellValue.ToLower().IndexOf(searchTerm.ToLower())

                    If matchPosition >= 0 Then
                        Dim highlightArea As Rectangle = New Rectangle()

                        highlightArea.Y = e.CellBounds.Y + 2
                        highlightArea.Height = e.CellBounds.Height - 5
                        Dim preMatchText As String = cellValue.Substring(0, matchPosition)
                        Dim postMatchText As String = _
                            cellValue.Substring(matchPosition, searchTerm.Length)

                        Dim preMatchSize As Size = TextRenderer.MeasureText( _
                                e.Graphics, preMatchText, e.CellStyle.Font, _
                                e.CellBounds.Size, TextFormatFlags.NoPrefix)
                        Dim postMatchSize As Size = TextRenderer.MeasureText( _
                                e.Graphics, postMatchText, e.CellStyle.Font, _
                                e.CellBounds.Size, TextFormatFlags.NoPrefix)

                        ' X is offset by the measured width of the text before the match, minus 5
                        ' to allow for TextRenderer padding. Example: prefix width 40 and match
                        ' width 30 give X = cell X + 35 and width 24. Prefixes 5 pixels wide or
                        ' less start at cell X + 2.
                        If preMatchSize.Width > 5 Then
                            highlightArea.X = e.CellBounds.X + preMatchSize.Width - 5
                            highlightArea.Width = postMatchSize.Width - 6
                            highlightArea.Height = postMatchSize.Height - 2
                        Else
                            highlightArea.X = e.CellBounds.X + 2
                            highlightArea.Width = postMatchSize.Width - 6
                            highlightArea.Height = postMatchSize.Height - 2
                        End If

                        Dim highlightBrush As SolidBrush
                        ' Both branches use gold, so selected and unselected rows are highlighted
                        ' alike.
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            highlightBrush = New SolidBrush(Color.Gold)
                        Else
                            highlightBrush = New SolidBrush(Color.Gold)
                        End If

                        e.Graphics.FillRectangle(highlightBrush, highlightArea)
                        highlightBrush.Dispose()
                    End If
                End If

                ' Content is painted after the fill so the text sits on top of the highlight.
                e.PaintContent(e.CellBounds)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same search as btnSearch, with a wait cursor. Other keys are ignored here.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ModeSearch = True
                currentKey = objClass.ReTextToInsert(txtSearch.Text)
                Call Query_AcqItem(Me.cmbStatus.SelectedValue.ToString, "", cmbSearchType.SelectedIndex, Me.txtSearch.Text, cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", cmbSPrio.SelectedValue.ToString)
                Call Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
            Case Else
        End Select
    End Sub

    Private Sub cmbListNum_SelectionChangeCommitted(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Every selection change reads the ids from the current row and runs Load_Detail, which
    ''' queries the database and rebuilds the editor. When CurrentRow is Nothing, for example while
    ''' the grid is being cleared, the exception is swallowed.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSuggestion.SelectionChanged
        Try
            ACQITEMID = Me.dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString
            ACQBIBID = Me.dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
            PCSID = Me.dgvSuggestion.CurrentRow.Cells("Colprocessid").Value.ToString
            Call Load_Detail()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the keyword, location, budget and status. Cycle, patron and priority keep their
    ''' values, and location goes to 9999 rather than the officer's location.
    ''' </summary>
    Private Sub btnClearSearch_Click(sender As Object, e As EventArgs) Handles btnClearSearch.Click
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchBudget, "9999")
        SelectValue(cmbStatus, "9999")
    End Sub

    ''' <summary>
    ''' Changing the page size reruns the whole query and returns to page 0. While the grid is
    ''' empty, as during construction, nothing happens.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            ModeSearch = True
            currentKey = objClass.ReTextToInsert(txtSearch.Text)
            Call Query_AcqItem(Me.cmbStatus.SelectedValue.ToString, "", cmbSearchType.SelectedIndex, Me.txtSearch.Text, cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", cmbSPrio.SelectedValue.ToString)
            Call Load_ACQITEM(pageNo)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The navigation buttons rely on Load_ACQITEM disabling them at the ends to keep pageNo in
    ''' range.
    ''' </summary>
    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        pageNo = 0
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Call Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pageNo += 1
        Call Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Last page index is pageCount - 1, for example 3 pages gives page 2.
    ''' </summary>
    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Call Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Collects the checked rows, joins their ids and opens the document dialog. On OK it refreshes
    ''' the document history tab of the host form.
    ''' </summary>
    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        If dgvSuggestion.Rows.Count = 0 Then
            Exit Sub
        End If
        If Select_ACQITEMIDList() Then
            If List.Count = 0 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการจัดทำเอกสารแจ้งสถานะ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            SGIDList = ""
            For Each Str As String In List
                SGIDList &= Str.ToString & ","
            Next
            ' Drops the trailing comma, for example ids 5 and 8 give "5,8," and then "5,8". The
            ' Count check above ensures the string is not empty here.
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
            ' The dialog receives the joined ids, the id list itself and the common suggesting
            ' user.
            Dim FrmCreateDoc As FrmCreateDocForUser = New FrmCreateDocForUser(SGIDList, "", List, mainMember)
            If FrmCreateDoc.ShowDialog = DialogResult.OK Then
                Try
                    ' Only when hosted in FrmMailToUser, TabPage2 gets a fresh UcReportDocHistory
                    ' and tab index 2 is selected. Errors, such as a missing parent form, are
                    ' swallowed.
                    If Me.ParentForm.Name = "FrmMailToUser" Then
                        CType(Me.ParentForm, FrmMailToUser).TabPage2.Controls.Clear()
                        Dim ucReportDocHistory As New UcReportDocHistory
                        ucReportDocHistory.Dock = DockStyle.Fill
                        CType(Me.ParentForm, FrmMailToUser).TabPage2.Controls.Add(ucReportDocHistory)
                        CType(Me.ParentForm, FrmMailToUser).TabControl1.SelectTab(2)
                    End If
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the select-all box in line with the row check boxes after a cell click.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the pending check-box edit so the cell values read below include
            ' this click.
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim chk As Integer = 0
                Dim ACQBIBID As String = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
                ' With select-all on, any row that is unchecked or still Nothing turns select-all
                ' off.
                If ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                Else
                    ' With select-all off, Nothing rows are skipped, but any explicit False ends
                    ' the check. Select-all turns on only when the count of True rows equals the
                    ' row count, so one Nothing row keeps it off.
                    If Me.ckbAll.Checked = False Then
                        For i As Integer = 0 To dgvSuggestion.RowCount - 1
                            If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            End If
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = True Then
                                chk += 1
                            End If
                        Next
                        If chk = dgvSuggestion.Rows.Count Then
                            Me.ckbAll.Checked = True
                        End If
                    End If

                End If

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Enter jumps to the typed 1-based page. Non-numeric text is ignored, and Math.Max turns 0 or
    ''' a negative number into the first page.
    ''' </summary>
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Call Load_ACQITEM(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Allows control characters (codes 0 to 31, such as Backspace and Enter), digits 48 to 57 and
    ''' Delete 127. Every other character is suppressed.
    ''' </summary>
    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click
    End Sub

    ''' <summary>
    ''' A click anywhere in the grid toggles the check box of the current row.
    ''' </summary>
    Private Sub dgvSuggestion_Click(sender As Object, e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is handled on the box's click rather than CheckedChanged. Code that sets
    ''' ckbAll.Checked, as Select_ACQITEMIDList and the cell click handler do, therefore does not
    ''' retick or clear the rows.
    ''' </summary>
    Private Sub ckbAll_Click(sender As Object, e As EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ' Checked already holds the new state when Click fires. DoEvents after each row
                ' keeps the window responsive during long loops but lets other events run
                ' mid-loop.
                If Me.ckbAll.Checked Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch es As Exception
                ' The caught exception's text is not shown, only this fixed message.
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The handler wired to the grid through Handles. Its body matches dgvSuggestion_CellPainting,
    ''' highlighting the first case-insensitive match of currentKey in column 9 after a search.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting_1(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If ModeSearch = True Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso _
                    e.ColumnIndex = 9 Then

                ' Default painting is suppressed, so the background and the content are both drawn
                ' by this handler.
                e.Handled = True
                e.PaintBackground(e.CellBounds, True)

                Dim searchTerm As String = currentKey
                If Not String.IsNullOrEmpty(searchTerm) Then
                    Dim cellValue As String = e.FormattedValue.ToString()
                    Dim matchPosition As Integer = _
                            cellValue.ToLower().IndexOf(searchTerm.ToLower())

                    If matchPosition >= 0 Then
                        Dim highlightArea As Rectangle = New Rectangle()

                        highlightArea.Y = e.CellBounds.Y + 2
                        highlightArea.Height = e.CellBounds.Height - 5
                        Dim preMatchText As String = cellValue.Substring(0, matchPosition)
                        Dim postMatchText As String = _
                            cellValue.Substring(matchPosition, searchTerm.Length)

                        Dim preMatchSize As Size = TextRenderer.MeasureText( _
                                e.Graphics, preMatchText, e.CellStyle.Font, _
                                e.CellBounds.Size, TextFormatFlags.NoPrefix)
                        Dim postMatchSize As Size = TextRenderer.MeasureText( _
                                e.Graphics, postMatchText, e.CellStyle.Font, _
                                e.CellBounds.Size, TextFormatFlags.NoPrefix)

                        ' The same placement rule as above: prefix width minus 5 for X, match
                        ' width minus 6 for width, and match height minus 2 for height.
                        If preMatchSize.Width > 5 Then
                            highlightArea.X = e.CellBounds.X + preMatchSize.Width - 5
                            highlightArea.Width = postMatchSize.Width - 6
                            highlightArea.Height = postMatchSize.Height - 2
                        Else
                            highlightArea.X = e.CellBounds.X + 2
                            highlightArea.Width = postMatchSize.Width - 6
                            highlightArea.Height = postMatchSize.Height - 2
                        End If

                        Dim highlightBrush As SolidBrush
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            highlightBrush = New SolidBrush(Color.Gold)
                        Else
                            highlightBrush = New SolidBrush(Color.Gold)
                        End If

                        e.Graphics.FillRectangle(highlightBrush, highlightArea)
                        ' The brush is disposed right after the fill, once per painted cell.
                        highlightBrush.Dispose()
                    End If
                End If

                ' Text is painted last so it stays readable over the gold box.
                e.PaintContent(e.CellBounds)
            End If
        End If
    End Sub
End Class
