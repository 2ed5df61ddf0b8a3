' Drives a user control that lists book-fair acquisition entries waiting to be bought, pages
' through them, and shows the per-bookshop offer lines of the selected entry in a second grid. The
' constructor fills the location and priority filters, runs Query_AcqItem into the shared SGDT
' table, and Load_ACQITEM copies one page of that table into dgvSuggestion. Selecting a row sets
' _ACQBIBID, and Load_Detail then fills dgvItem. The buy, no-buy and quotation actions read
' checked rows into List or BIBList and act through the database or a dialog, then rerun
' Query_AcqItem and Load_ACQITEM so the grids match stored state. Buying runs CutBudget, which
' checks each item's budget and records the charge inside one Oracle transaction.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Public Class UcBookFairResourceGroup
    ''' <summary>
    ''' Second part of every error code "06.formID.step.1". The loading methods and CutBudget each
    ''' pass their own step number, from 1 to 6.
    ''' </summary>
    Dim formID As Integer = GlobalVar._UcBookFairResourceGroup

    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objBF As New BookFair
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Shared buffer for SQL text, overwritten by each method that builds or fetches a query.
    ''' </summary>
    Dim strSQL As String = ""

    Dim pageRow As Integer      'จำนวนรายการที่แสดงต่อหน้า
    Dim pageCount As Integer    'จำนวนหน้าทั้งหมด
    Dim rowCount As Integer     'จำนวนรายการทั้งหมด
    ''' <summary>
    ''' pageNo is zero-based, and the page box shows pageNo + 1.
    ''' </summary>
    Dim pageNo As Integer       'หน้าปัจจุบัน

    ''' <summary>
    ''' Result of the last Query_AcqItem call. Load_ACQITEM pages through it by row index and writes
    ''' the display text of the added repeat column into its rows.
    ''' </summary>
    Dim SGDT As DataTable
    ''' <summary>
    ''' Process status passed to every query, detail lookup and budget check. The search handlers
    ''' pass the literal "2", which is the same value.
    ''' </summary>
    Dim status As String = "2"
    ''' <summary>
    ''' acqbibid of the row last selected in dgvSuggestion. The selection handler sets it and an
    ''' empty query result clears it. Load_Detail, CutBudget and the add and edit dialogs read it.
    ''' </summary>
    Dim _ACQBIBID As String = ""
    ''' <summary>
    ''' acqbibid values of the checked rows in dgvItem, rebuilt by Select_ACQITEMList before each
    ''' buy or no-buy action.
    ''' </summary>
    Dim List As ArrayList
    ''' <summary>
    ''' acqbibid values of the checked rows in dgvSuggestion, rebuilt by Select_ACQBIBList for the
    ''' quotation action.
    ''' </summary>
    Dim BIBList As ArrayList
    ''' <summary>
    ''' Comma-joined form of List or BIBList, built by the action handlers; for example, entries 12
    ''' and 15 give "12,15".
    ''' </summary>
    Dim SGIDList As String = ""
    ''' <summary>
    ''' Sort order handed to every QueryAcqItemGroup call; only the sort dialog replaces it.
    ''' </summary>
    Dim _order As acqSort = acqSort.Defaultvalue

    Public Sub New()
        InitializeComponent()

        ' The page size must be chosen before Load_ACQITEM reads cmbListNum.SelectedItem to size
        ' the pages.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        ' The location list is filled before the first query. Both preselect the officer's
        ' location, so the combo box and the first grid show the same filter.
        Load_location()
        Load_SearchPriority()
        ' The first load filters only by the officer's location; every other filter keeps its
        ' "9999" or empty default.
        Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
        Load_ACQITEM(0)
    End Sub
    ''' <summary>
    ''' Fills cmblocation from objPolicy.Location() and appends a catch-all entry with id "9999",
    ''' the same value Query_AcqItem uses as its location default. If the query returns no rows, the
    ''' combo box is left unbound.
    ''' </summary>
    Private Sub Load_location()
        Dim execute As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.Location()
            dt = execute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            Else
                'เพิ่ม all
                Dim dr As DataRow = dt.NewRow
                ' The catch-all row is added after the fetched rows, so it appears last in the
                ' list.
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                'แสดงผล
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the officer's own location rather than the catch-all entry.
                SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so construction goes on with an empty location
            ' list.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as Load_location, for priorities. Here the catch-all "9999" entry is
    ''' preselected, so searches start with no priority filter.
    ''' </summary>
    Private Sub Load_SearchPriority()
        Dim execute As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.Priority()
            dt = execute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            Else
                'เพิ่ม all
                Dim dr As DataRow = dt.NewRow
                dr("PRIOID") = "9999"
                dr("PRIONAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)

                'แสดงผล
                cmbSearchPriority.DataSource = dt
                cmbSearchPriority.DisplayMember = dt.Columns("PRIONAME").ToString
                cmbSearchPriority.ValueMember = dt.Columns("PRIOID").ToString

                SelectValue(cmbSearchPriority, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the group query into SGDT and updates the group box caption with the row count. It
    ''' leaves the grids alone, so callers follow it with Load_ACQITEM. Every filter defaults to
    ''' "9999" or empty. With no rows, edit and export are disabled and _ACQBIBID is cleared.
    ''' </summary>
    Public Function Query_AcqItem(status As String, Optional ByVal acqbibid As String = "", Optional ByVal searchtype As Integer = Nothing, Optional ByVal keyword As String = "", Optional ByVal locationid As String = "9999", Optional ByVal budgetid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal patron As String = "9999", Optional ByVal datefrom As String = "", Optional ByVal dateto As String = "", Optional ByVal prio As String = "9999", Optional ByVal officer As String = "9999") As DataTable
        Try
            SGDT = New DataTable
            'ค้นหา lib_acqbib.processid ตาม status
            SGDT = objBF.QueryAcqItemGroup(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, officer, True, "", _order)
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรรอจัดซื้อแบบ Book Fair ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
                _ACQBIBID = ""
            Else
                ' This column starts empty and is filled page by page with the localized duplicate
                ' text derived from repeatflag.
                SGDT.Columns.Add("repeat", GetType(String))

                rowCount = SGDT.Rows.Count
                grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรรอจัดซื้อแบบ Book Fair ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Shows one zero-based page of SGDT in dgvSuggestion and sets the pager controls. pageCount is
    ''' the ceiling of rowCount / pageRow; for example, 45 rows at 20 per page gives 3 pages, page 0
    ''' shows rows 0–19 and page 2 shows rows 40–44.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            ' SelectedItem is converted to Integer implicitly, so the entries in cmbListNum must
            ' be numeric.
            pageRow = cmbListNum.SelectedItem
            pageCount = Math.Ceiling(rowCount / pageRow)

            'แสดงข้อมูลใน datagridview
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With SGDT
                    ' A full page fits when its last index is below rowCount. For page 2 of 45
                    ' rows at 20 per page the last index is 59, which is not below 45, so the
                    ' other branch runs and stops at row 44.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then
                        For i = pageRow * (pageNo) To pageRow * (pageNo + 1) - 1
                            ' repeatflag "0" and "1" map to the localized not-duplicate and
                            ' duplicate texts; any other value leaves the repeat cell as it was.
                            If SGDT.Rows(i).Item("repeatflag").ToString = "0" Then
                                SGDT.Rows(i).Item("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf SGDT.Rows(i).Item("repeatflag").ToString = "1" Then
                                SGDT.Rows(i).Item("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            ' The check cell gets the string "False", and the row number is i + 1,
                            ' so numbering continues across pages (page 1 at 20 per page starts at
                            ' 21). Rows.Add fills cells by position, so this argument order must
                            ' match the grid's column order.
                            dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("PRIONAME").ToString, .Rows(i).Item("acqbibid").ToString, "", .Rows(i).Item("complete"), .Rows(i).Item("repeat").ToString, .Rows(i).Item("ToolTip").ToString, .Rows(i).Item("CompleteComment").ToString, .Rows(i).Item("itemTitle").ToString, .Rows(i).Item("ISBN").ToString, .Rows(i).Item("PUBLISHER").ToString, .Rows(i).Item("year").ToString, .Rows(i).Item("edition").ToString, .Rows(i).Item("locationid").ToString)
                        Next
                    Else
                        For i = pageRow * (pageNo) To rowCount - 1
                            If SGDT.Rows(i).Item("repeatflag").ToString = "0" Then
                                SGDT.Rows(i).Item("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf SGDT.Rows(i).Item("repeatflag").ToString = "1" Then
                                SGDT.Rows(i).Item("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("PRIONAME").ToString, .Rows(i).Item("acqbibid").ToString, "", .Rows(i).Item("complete"), .Rows(i).Item("repeat").ToString, .Rows(i).Item("ToolTip").ToString, .Rows(i).Item("CompleteComment").ToString, .Rows(i).Item("itemTitle").ToString, .Rows(i).Item("ISBN").ToString, .Rows(i).Item("PUBLISHER").ToString, .Rows(i).Item("year").ToString, .Rows(i).Item("edition").ToString, .Rows(i).Item("locationid").ToString)
                        Next
                    End If
                End With
                ' Mono raised SelectionChanged before the rows' values were set: the current row's title is read now.
                dgvSuggestion_SelectionChanged(Nothing, EventArgs.Empty)
            End If

            'แสดง pageฺBottom
            'แค่จำนวนหน้า
            lblAllpage.Text = "/" & pageCount
            ' The page box can be edited only when there is more than one page.
            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If

            '*กำหนด button
            'First กับ Prev
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            'Last กับ Next
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgvItem with the offer lines of one acqbibid through QueryCompareItem, passing the
    ''' catch-all "9999" for every filter. An empty id or an empty result just clears the grid.
    ''' </summary>
    Private Sub Load_Detail(acqbibid As String)
        Try
            If acqbibid = "" Then
                dgvItem.Rows.Clear()
                Return
            End If

            Dim dt As New DataTable
            dt = objBF.QueryCompareItem(status, acqbibid, 0, "", "9999", "9999", "9999", "9999", "", "", "9999", "9999", True, "")
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvItem.Rows.Clear()
                Return
            Else
                'แสดง grid
                dgvItem.Rows.Clear()
                With dt
                    For i = 0 To dt.Rows.Count - 1
                        ' Blank amounts become "0" so the CDbl conversions below do not fail on
                        ' empty strings.
                        If .Rows(i).Item("price").ToString = "" Then .Rows(i).Item("price") = "0"
                        If .Rows(i).Item("netprice").ToString = "" Then .Rows(i).Item("netprice") = "0"
                        If .Rows(i).Item("discount").ToString = "" Then .Rows(i).Item("discount") = "0"
                        ' Amounts get thousands separators and two decimals; for example, 1234.5
                        ' becomes "1,234.50". The buy, no-buy and edit handlers read these cells
                        ' back by name, such as Colacqbib, Colbs, Colqty and ColPatronid.
                        dgvItem.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("usersuggest").ToString, .Rows(i).Item("bookshopname").ToString, .Rows(i).Item("acqbibid").ToString, .Rows(i).Item("bookshop").ToString, .Rows(i).Item("quantity").ToString, CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i).Item("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i).Item("netprice").ToString).ToString("#,##0.00"), .Rows(i).Item("unitname").ToString, .Rows(i).Item("upid").ToString, .Rows(i).Item("locationid").ToString, .Rows(i).Item("patronid").ToString)
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#Region "sendtopolicy"
    ''' <summary>
    ''' Collects into List the acqbibid of each dgvItem row whose column 0 checkbox is set and whose
    ''' id cell is not empty.
    ''' </summary>
    Private Sub Select_ACQITEMList()
        List = New ArrayList
        For Each row As DataGridViewRow In dgvItem.Rows
            If CBool(row.Cells(0).Value) And row.Cells("Colacqbib").Value.ToString.Length > 0 Then
                List.Add(row.Cells("Colacqbib").Value.ToString)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as Select_ACQITEMList, but reads dgvSuggestion into BIBList for quotations.
    ''' </summary>
    Private Sub Select_ACQBIBList()
        BIBList = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) And row.Cells("ColACQBIBID").Value.ToString.Length > 0 Then
                BIBList.Add(row.Cells("ColACQBIBID").Value.ToString)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Charges the budget for each acquisition item of the current entry at the bookshop of the
    ''' current dgvItem row, then moves those items to process 331. All writes share one
    ''' transaction, which is committed only after the loop. A failed check returns False and shows
    ''' a warning in every case except budget status "3".
    ''' </summary>
    Private Function CutBudget() As Boolean
        '=========================================ตัดงบประมาณ=========================================
        Dim sysdate As String = objClass.GetServerTime '2015-06-01 08:52:16
        Dim strDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

        Dim quantity As Integer = CInt(dgvItem.CurrentRow.Cells("Colqty").Value.ToString)
        Dim lstItemId As New DataTable
        Dim strAcqitemid As String = ""

        ' Item ids come from _ACQBIBID and the focused row's Colbs value, so the charge follows
        ' the focused detail row's bookshop.
        lstItemId = objBF.QueryAcqItemIDFromAcqBibID(status, _ACQBIBID, "", "", "", dgvItem.CurrentRow.Cells("Colbs").Value.ToString) ': ACQBIBID จะตรงกันทั้งสองfieldถึงนำมาแทนกันได้

        Dim lstAcqitemid As New ArrayList
        For i = 0 To lstItemId.Rows.Count - 1
            lstAcqitemid.Add(lstItemId.Rows(i).Item("acqitemid").ToString)
        Next

        Dim execute As New DbExecute
        ' If the connection cannot be opened, nothing is attempted and the function returns its
        ' default False.
        If execute.OpenConn() = True Then
            Dim comm As OracleCommand = execute.Conn.CreateCommand()
            Dim Trans As OracleTransaction
            'เริ่ม transaction ตรงนี้
            Trans = execute.Conn.BeginTransaction()
            comm.Transaction = Trans
            Try
                'เปลี่ยนสถานะของ selecteditem.status==9 ให้อยู่ในสถานะของ process=311 and status=4
                Dim dtAcqITem As New DataTable
                For Each acqitemid As String In lstAcqitemid

                    ' Looks up each item's unit name, unit-policy id, budget id, net price and
                    ' unit id through the unit-policy join. Only row 0 of the result is used.
                    strSQL = "select c.unitnamethai as unitname,a.upid,d.budgetid,a.netprice, b.unitid"
                    strSQL &= " from lib_acqitem a, lib_acqunitpolicy b, lib_acqunit c, lib_acqbudget d "
                    strSQL &= " where a.ACQITEMID = :acqitemid AND a.upid = b.upid and b.unitid = c.unitid and b.budgetid = d.budgetid "
                    Dim daItem As New OracleDataAdapter(strSQL, execute.Conn)
                    daItem.SelectCommand.Parameters.Add(New OracleParameter("acqitemid", acqitemid.ToString))
                    dtAcqITem = New DataTable
                    daItem.Fill(dtAcqITem)

                    '==============================================================================
                    'ตรวจสอบสถานะใช้งาน ของ งบประมาณ
                    '==============================================================================
                    Dim dt As New DataTable
                    ' Fetches the budget row linked to the item's unit policy so its status and
                    ' date window can be checked.
                    strSQL = "select b.* from lib_acqbudget b,lib_acqunitpolicy uc where uc.upid=:upid"
                    strSQL &= " and uc.budgetid=b.budgetid"
                    Dim daBudget As New OracleDataAdapter(strSQL, execute.Conn)
                    daBudget.SelectCommand.Parameters.Add(New OracleParameter("upid", dtAcqITem.Rows(0).Item("upid").ToString))

                    daBudget.Fill(dt)
                    Dim budgetStatus As String = dt.Rows(0).Item("status").ToString
                    If dt.Rows.Count > 0 Then
                        Dim startdate As String = dt.Rows(0).Item("startdate").ToString
                        Dim enddate As String = dt.Rows(0).Item("enddate").ToString
                        Dim lastusedate As String = dt.Rows(0).Item("lastusedate").ToString
                        Dim LASTTRANSACDATE As String = dt.Rows(0).Item("LASTTRANSACDATE").ToString
                        ' Only status "1" passes. Status "3" fails without a message, and any
                        ' other status fails with a warning that names the unit.
                        If budgetStatus <> "1" Then
                            If budgetStatus = "3" Then
                                Return False
                            End If
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่อยู่ในสถานะให้ใช้งานได้"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        Else
                            ' These dates are compared as strings against strDate in yyyyMMdd, so
                            ' the ordering holds only when the stored dates use the same layout.
                            ' The checks run in this order: last-use date, end date, start date.
                            ' For example, today 20150601 with a start of 20150701 passes the
                            ' first two and fails the third.
                            If strDate > lastusedate Then
                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Return False
                            Else
                                If strDate > enddate Then
                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                Else
                                    If strDate < startdate Then
                                        MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                    'ดำเนินการต่อ
                                End If
                            End If
                        End If
                    End If

                    ' Reads the unit policy's remaining balance with the transactional command.
                    Dim cutBudgetQuantity As Double = objPolicy.CheckBalance(dtAcqITem.Rows(0).Item("upid").ToString, 0, comm)
                    ' Status "3" skips the balance check. This control queries with "2", so the
                    ' check runs; for example, a balance of 500 against a net price of 750 is
                    ' refused.
                    If status = "3" Then

                    Else
                        If cutBudgetQuantity <= 0 Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "มีงบประมาณไม่เพียงพอในการสั่งซื้อ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        End If
                        If cutBudgetQuantity < CDbl(dtAcqITem.Rows(0).Item("netprice").ToString) Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "งบประมาณ : ") & dtAcqITem.Rows(0).Item("unitname").ToString & vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, "มีงบประมาณไม่เพียงพอในการสั่งซื้อ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        End If
                    End If
                    '==============================================================================
                    'บันทึกการตัดงบประมาณ (แล้วจะไม่สามารถย้อนกลับได้)
                    strSQL = objPolicy.INSERT_TRANSACTION(acqitemid.ToString, dtAcqITem.Rows(0).Item("unitid").ToString, dtAcqITem.Rows(0).Item("budgetid").ToString, CDbl(dtAcqITem.Rows(0).Item("netprice").ToString), "9", "", "ตัดงบประมาณประมาณการ bookfair", comm, dtAcqITem.Rows(0).Item("upid").ToString, False)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()
                    'Update ยอดคงเหลือของ unitpolicy
                    strSQL = objPolicy.UpdateBalance(dtAcqITem.Rows(0).Item("upid").ToString, CDbl(dtAcqITem.Rows(0).Item("netprice").ToString), "temp", comm)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()
                    '==============================================================================
                    'Process BF 5
                    strSQL = "UPDATE LIB_ACQITEM SET"
                    strSQL &= " PROCESSID=331"
                    strSQL &= " WHERE ACQITEMID = :acqitemid"
                    comm.CommandText = strSQL
                    comm.Parameters.Clear()
                    comm.Parameters.Add(New OracleParameter("acqitemid", acqitemid.ToString))
                    comm.ExecuteNonQuery()
                    comm.Parameters.Clear()
                Next

                'ตัดกระบวนการ transaction ตรงนี้
                Trans.Commit()
                execute.CloseConn()
                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Trans.Rollback()
                execute.CloseConn()
            End Try
        End If
    End Function
#End Region

    ''' <summary>
    ''' Opens the add dialog. On OK, the list is requeried by officer location and goes back to page
    ''' 0.
    ''' </summary>
    Private Sub tsbNew_Click(sender As System.Object, e As System.EventArgs) Handles tsbNew.Click
        Dim dlg As New DlgAddBookFair(DlgAddBookFair.EditMode.add, "", "", 1)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            Load_ACQITEM(0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the detail lines of the focused entry. It does nothing when there is no current row,
    ''' the control is being disposed, or the id cell is empty; _ACQBIBID then keeps its last value.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing OrElse Disposing OrElse CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value) = "" Then Return
        _ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        Load_Detail(_ACQBIBID)
    End Sub

    ''' <summary>
    ''' Restarts at page 0 with the new page size. It is skipped while the grid is empty, such as
    ''' when the constructor sets the first size before anything is loaded.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            Load_ACQITEM(pageNo)
        End If
    End Sub

#Region "เปลี่ยนหน้า"
    Private Sub btnFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Prev and Next rely on Load_ACQITEM disabling them at the ends, which keeps pageNo between 0
    ''' and pageCount - 1.
    ''' </summary>
    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnLast_Click(sender As System.Object, e As System.EventArgs) Handles btnLast.Click
        ' The last page index is pageCount - 1; for example, 3 pages gives index 2.
        pageNo = pageCount - 1
        Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Enter loads the typed page. The box is one-based, so 3 loads index 2 and any value below 1
    ''' loads page 0. Non-numeric text is ignored.
    ''' </summary>
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ACQITEM(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Accepts only control characters (codes 0–31 and 127) and digits (48–57); any other key is
    ''' swallowed.
    ''' </summary>
    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127 'ปุ่มควบคุมและตัวเลข
                Return
            Case Else
                e.Handled = True
                Return
        End Select
    End Sub
#End Region
#Region "CheckboxSet"
    ''' <summary>
    ''' Single-choice checking: every box is cleared first, so the test below always sees False and
    ''' the clicked row ends up as the only checked one.
    ''' </summary>
    Private Sub dgvSuggestion_Click(sender As Object, e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            For j = 0 To dgvSuggestion.RowCount - 1
                dgvSuggestion.Rows(j).Cells("ColCheck").Value = False
            Next
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same single-choice checking for dgvItem, so List in the buy and no-buy actions holds at most
    ''' one id.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If dgvItem.RowCount > 0 Then
            For j = 0 To dgvItem.RowCount - 1
                dgvItem.Rows(j).Cells("ColCheck2").Value = False
            Next
            If CBool(dgvItem.CurrentRow.Cells("ColCheck2").Value) Then
                dgvItem.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvItem.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens the dialog in copy mode for the selected entry, then reloads page 0.
    ''' </summary>
    Private Sub tsbAddUser_Click(sender As System.Object, e As System.EventArgs) Handles tsbAddUser.Click
        Dim dlg As New DlgAddBookFair(DlgAddBookFair.EditMode.copy, _ACQBIBID, "", 1)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            Load_ACQITEM(0)
        End If
    End Sub

#Region "แสดง/ซ่อน Detail"
    ''' <summary>
    ''' Shows or hides the detail panel; image index 1 marks it collapsed and 0 expanded.
    ''' </summary>
    Private Sub lblSplit_Click(sender As Object, e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If Me.SplitContainer1.Panel2Collapsed = False Then
                Me.SplitContainer1.Panel2Collapsed = True
                Me.lblSplit.ImageIndex = 1
            Else
                Me.SplitContainer1.Panel2Collapsed = False
                Me.lblSplit.ImageIndex = 0
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "search"
    ''' <summary>
    ''' Searches with every filter on the panel. The date range is sent as yyyyMMdd only when ckDate
    ''' is checked, and searchtype is the combo box's index.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        If ckDate.Checked Then
            Query_AcqItem("2", , cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, datefrom:=dtpFrom.Value.ToString("yyyyMMdd"), dateto:=dtpTo.Value.ToString("yyyyMMdd"), prio:=cmbSearchPriority.SelectedValue.ToString)
        Else
            Query_AcqItem("2", , cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, prio:=cmbSearchPriority.SelectedValue.ToString)
        End If
        Load_ACQITEM(0)
    End Sub
#End Region
#Region " button buy/nobuy "
    ''' <summary>
    ''' Buy flow. It needs a checked detail row and asks for confirmation naming the focused detail
    ''' row's bookshop. It then runs CutBudget and reloads even when CutBudget fails, so the grids
    ''' show the committed state.
    ''' </summary>
    Private Sub tsbBuy_Click(sender As System.Object, e As System.EventArgs) Handles tsbBuy.Click
        Select_ACQITEMList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องการจัดซื้อ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Cursor = Cursors.Default
        Else
            If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, String.Format("ยืนยันการจัดซื้อจากร้าน : {0} หรือไม่ ", dgvItem.CurrentRow.Cells("Colbookshop").Value.ToString)), String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                If CutBudget() Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อย"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                Load_ACQITEM(0)
                ' Reloading the list can move the selection and _ACQBIBID, so the detail grid is
                ' refreshed for whichever entry is current afterwards.
                Load_Detail(_ACQBIBID)
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Flips the search panel between shown and hidden.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Enter in the search box runs the same search as btnSearch, under a wait cursor.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                If ckDate.Checked Then
                    Query_AcqItem("2", , cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, datefrom:=dtpFrom.Value.ToString("yyyyMMdd"), dateto:=dtpTo.Value.ToString("yyyyMMdd"), prio:=cmbSearchPriority.SelectedValue.ToString)
                Else
                    Query_AcqItem("2", , cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, prio:=cmbSearchPriority.SelectedValue.ToString)
                End If
                Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub


    ''' <summary>
    ''' Stores the new sort order in _order and reloads with only the officer's location, so keyword
    ''' and other search filters are not reapplied.
    ''' </summary>
    Private Sub tsbSort_Click(sender As System.Object, e As System.EventArgs) Handles tsbSort.Click
        Dim dlg As New DlgSort(_order)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _order = dlg.Order
            Query_AcqItem("2", locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            Load_ACQITEM(0)
        End If
    End Sub

    ''' <summary>
    ''' The date pickers can be used only while the date filter is on.
    ''' </summary>
    Private Sub ckDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckDate.CheckedChanged
        If ckDate.Checked Then
            dtpFrom.Enabled = True
            dtpTo.Enabled = True
        Else
            dtpFrom.Enabled = False
            dtpTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A click in the cell at column index 15 opens the edit dialog for _ACQBIBID; on OK the list
    ''' reloads at page 0.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        If e.ColumnIndex = 15 Then
            Dim frm As New DlgAddBookFair(DlgAddBookFair.EditMode.edit, _ACQBIBID, "", 1)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                Load_ACQITEM(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the edit dialog for one detail line, passing the row's patron id and quantity. Colqty
    ''' must hold an integer, or CInt throws.
    ''' </summary>
    Private Sub dgvItem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellContentClick
        If e.ColumnIndex = 14 Then
            Dim frm As New DlgAddBookFair(DlgAddBookFair.EditMode.edit, _ACQBIBID, dgvItem.CurrentRow.Cells("ColPatronid").Value.ToString, CInt(dgvItem.CurrentRow.Cells("Colqty").Value.ToString))
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                Load_ACQITEM(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Not-buy flow for checked detail rows. It stops if IsHandled reports the items as already
    ''' handled. Otherwise it records a handle for their acqbibids and opens DlgNotAcq, then removes
    ''' the handle whether the dialog is confirmed or cancelled. On confirm it sends mail and
    ''' reloads the current page.
    ''' </summary>
    Private Sub btnNoAcq_Click(sender As Object, e As EventArgs) Handles btnNoAcq.Click
        Select_ACQITEMList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        Else
            'ส่ง list ไปด้วย   
            SGIDList = ""
            For Each obj As String In List
                SGIDList &= obj.ToString & ","
            Next
            ' Drops the trailing comma; List is non-empty here, so the result always holds at
            ' least one id.
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

            'ตรวจสอบว่าทำไปแล้วหรือยัง
            If objClass.IsHandled(SGIDList, status) Then
                'กรณีที่แก้จากคนอื่น
            Else
                ' Handles are recorded only for items still at process 2. The id list is joined
                ' directly into the IN clause.
                strSQL = "select acqbibid from lib_acqitem where acqitemid in (" & SGIDList & ") and processid=2"
                Dim dt As New DataTable
                Dim _db As New DbExecute
                dt = _db.GetRows(strSQL)
                'ใส่ acqbibid ใน acqhandle
                Dim acqbibList As New ArrayList
                For Each row As DataRow In dt.Rows
                    acqbibList.Add(row("acqbibid").ToString)
                Next
                'เพิ่ม acqhandle
                If objClass.saveAcqHandle(acqbibList) Then

                    'เรียก frm ให้เลือกก่อน
                    Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.additem)
                    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If objClass.deleteAcqHandle(acqbibList) Then
                            'ลบacqhandle แล้วดำเนินการต่อไป
                            If objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 1) Then
                            End If
                            Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                            Load_ACQITEM(pageNo)
                        End If
                    Else
                        'กดไม่บันทึกก็ยักเลิกการทำ
                        objClass.deleteAcqHandle(acqbibList)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins the checked entries' ids and passes them to the bookshop contact form for a quotation
    ''' request. The list is not reloaded afterwards.
    ''' </summary>
    Private Sub btnQuotation_Click(sender As Object, e As EventArgs) Handles btnQuotation.Click
        Select_ACQBIBList()
        If BIBList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการจัดทำใบขอเสนอราคา"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        Else
            SGIDList = ""
            For Each obj As String In BIBList
                SGIDList &= obj.ToString & ","
            Next
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
            Dim frm As New FrmContactBookshop(SGIDList)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Not-buy flow without handles. It turns the checked acqbibids, for the focused row's
    ''' bookshop, into acqitem ids and passes those to DlgNotAcq. On confirm it sends mail and
    ''' reloads the current page.
    ''' </summary>
    Private Sub tsbNoBuy_Click(sender As Object, e As EventArgs) Handles tsbNoBuy.Click
        Select_ACQITEMList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        Else
            SGIDList = ""
            For Each obj As String In List
                SGIDList &= obj.ToString & ","
            Next
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

            Dim dt As New DataTable
            ' The lookup uses the same bookshop filter as CutBudget, so the items refused here are
            ' those the buy action would charge.
            dt = objBF.QueryAcqItemIDFromAcqBibID(status, SGIDList, "", "", "", dgvItem.CurrentRow.Cells("Colbs").Value.ToString)
            Dim lst As New ArrayList
            For i = 0 To dt.Rows.Count - 1
                lst.Add(dt.Rows(i).Item("acqitemid").ToString)
            Next

            Dim strList As String = ""
            For Each obj In lst
                strList &= obj.ToString & ","
            Next
            ' Removes the trailing comma the same way as the acqbibid list above.
            strList = Mid(strList, 1, Len(strList) - 1)

            Dim dlg As New DlgNotAcq(strList, DlgNotAcq.sgType.additem)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                If objPolicy.SendMailProcess(0, strList, Policy.mailType.user, 1) Then

                End If
                Query_AcqItem(status, locationid:=objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                Load_ACQITEM(pageNo)
            Else
                'กดไม่บันทึกก็ยักเลิกการทำ
            End If
        End If
    End Sub
End Class
