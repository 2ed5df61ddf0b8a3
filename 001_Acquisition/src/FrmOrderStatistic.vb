' Shows purchase statistics per vendor and acquisition type. Filter combos for location, vendor,
' budget year and budget unit are filled from the database, each with one extra sentinel row that
' means "no filter". QueryStatistic reads every combo's SelectedValue to build one aggregated
' query and fill dgvSuggestion, so the combos must be bound before it runs. The other tabs host
' separate statistic user controls that are rebuilt on each visit. Printing copies the grid into a
' DataTable, adds shared title, date and total columns, and passes it to the document viewer.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Library

Public Class FrmOrderStatistic
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Used as the second part of every error code shown in the catch blocks, for example
    ''' 06.formId.5.1 for a failure in QueryStatistic.
    ''' </summary>
    Private formId As Integer = GlobalVar._FrmOrderStatistic
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objVd As New Vendor
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Shared scratch buffer: each loader and QueryStatistic overwrites it before running its own
    ''' query, so no value carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' The order matters: Load_Budget reads cmbBudgetYear, so Load_AllBudget must bind that combo
    ''' first. QueryStatistic runs last because it reads all four combos.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_location()
        Call Load_Vendor()
        Call Load_AllBudget()
        Call Load_Budget(cmbBudgetYear.SelectedValue.ToString)
        Call QueryStatistic()
    End Sub

    ''' <summary>
    ''' Fills cmbSearchBudget with the budget units linked to the given year through
    ''' lib_acqunitpolicy. The value is upid and the text is the unit name, and a sentinel row with
    ''' upid 9999 is preselected.
    ''' </summary>
    Private Sub Load_Budget(ByVal year As String)
        Try
            Dim objDb As New DbExecute
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The English name is aliased to UNITNAMETHAI so the same DisplayMember works in
                ' both cultures. The ORDER BY still names the table column u.UNITNAMETHAI, so the
                ' rows stay sorted by the Thai name.
                strSQL = "select u.UNITNAMEENG as UNITNAMETHAI,uc.upid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
            Else
                strSQL = "select u.UNITNAMETHAI,uc.upid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
            End If
            strSQL &= " where u.unitid=uc.unitid and b.budgetid=uc.budgetid and b.year='" & year.Replace("'", "''") & "'"
            strSQL &= " order by u.UNITNAMETHAI"
            dt = objDb.GetRows(strSQL)
            Dim dr As DataRow
            ' When GetRows returns Nothing, an empty table with the same two columns is built so
            ' the sentinel row can still be added and bound.
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("upid")
                dt.Columns.Add("UNITNAMETHAI")
            End If
            ' The upid 9999 row is what QueryStatistic and tsbPrint test for to skip the
            ' budget-unit filter.
            dr = dt.NewRow()
            dr("upid") = "9999"
            dr("UNITNAMETHAI") = getMessage("[ทั้งหมด]")
            dt.Rows.Add(dr)
            cmbSearchBudget.DataSource = dt
            cmbSearchBudget.DisplayMember = dt.Columns("UNITNAMETHAI").ToString
            cmbSearchBudget.ValueMember = dt.Columns("upid").ToString
            SelectValue(cmbSearchBudget, "9999")
        Catch ex As Exception
            ' The third number in the code identifies the method: 1 here, 2 for Load_AllBudget, 3
            ' for Load_location, 4 for Load_Vendor and 5 for QueryStatistic.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every budget year, newest first, plus a sentinel row whose value is the localized
    ''' getMessage text rather than a number. Year filters in QueryStatistic, tsbPrint and the
    ''' year-change handler compare against that same text.
    ''' </summary>
    Private Sub Load_AllBudget()
        Try
            Dim objDb As New DbExecute
            Dim dt As New DataTable
            strSQL = "select year from lib_acqbudget order by year desc"
            dt = objDb.GetRows(strSQL)
            Dim dr As DataRow
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("year")
            End If
            dr = dt.NewRow()
            dr("year") = getMessage("[ทั้งหมด]")
            dt.Rows.Add(dr)
            cmbBudgetYear.DataSource = dt
            ' Display and value use the same column, so cmbBudgetYear.Text equals SelectedValue.
            ' QueryStatistic relies on this when it filters by Text.
            cmbBudgetYear.DisplayMember = dt.Columns("year").ToString
            cmbBudgetYear.ValueMember = dt.Columns("year").ToString
            SelectValue(cmbBudgetYear, getMessage("[ทั้งหมด]"))
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The location list SQL comes from Policy.Location. Unlike the other loaders, the selection
    ''' defaults to the configured LibConfig.LocationID rather than to the 9999 sentinel.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim objDb As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Location()
            dt = objDb.GetRows(strSQL)
            ' With no rows the combo is not rebound, and it keeps whatever DataSource it had
            ' before.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = getMessage("[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(cmblocation, LibConfig.LocationID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' All four empty arguments are passed to QueryVendor for an unfiltered vendor list, which is
    ''' then bound with VDID as the value and a 9999 sentinel that is preselected.
    ''' </summary>
    Private Sub Load_Vendor()
        Try
            Dim objDb As New DbExecute
            Dim dt As New DataTable
            strSQL = objVd.QueryVendor("", "", "", "")
            dt = objDb.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("VDID") = "9999"
                dr("VDNAME") = getMessage("[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbVendor.DataSource = dt
                cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbVendor.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbVendor, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    
    ''' <summary>
    ''' Builds a three-level query. Inner part a counts items per bib, price, vendor name and type.
    ''' Part b lists items that have status-0 examine rows, with a per-item count of them. The two
    ''' are full-outer-joined on bib, price, vendor and type, and the outer query sums per vendor
    ''' and type. It then fills the grid with the ordered, received and not-received counts and the
    ''' amount.
    ''' </summary>
    Private Sub QueryStatistic()
        Dim objDb As New DbExecute
        Try
            Dim dt As New DataTable
            ' total is the sum of aprice times recpqty. For example, a bib with 4 items at price
            ' 250 contributes 1000 to its vendor and type row.
            strSQL = " SELECT VDNAME,ACQTYPEDESC,sum(recpqty) as recpqty , sum(noqty) as noqty,sum(aprice*recpqty) as total"
            strSQL &= " FROM (SELECT a.vdname,A.ACQTYPEDESC ,MAX(a.recpqty) AS recpqty,sum(b.noqty) as noqty, max(a.price) as aprice"
            strSQL &= " FROM (SELECT b.acqbibid,COUNT(i.acqitemid) AS recpqty,e.price"
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' NVL falls back to the other language's name when the preferred one is null. The
                ' same expressions are repeated in GROUP BY and in part b so the join on vdname
                ' and ACQTYPEDESC matches.
                strSQL &= ", NVL(v.VDNAMEENG,v.VDNAMETH)     AS vdname,NVL(t.ACQTYPEENG,t.ACQTYPEDESC) AS ACQTYPEDESC"
            Else
                strSQL &= ", NVL(v.VDNAMETH,v.VDNAMEENG)     AS vdname,NVL(t.ACQTYPEDESC,t.ACQTYPEENG) AS ACQTYPEDESC"
            End If
            strSQL &= " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,lib_acqvendor v,lib_acqtype t,lib_acqbudget bd,lib_acqunitpolicy uc"
            strSQL &= " WHERE i.acqbibid = b.acqbibid"
            strSQL &= " AND e.acqitemid  =i.acqitemid"
            strSQL &= " AND i.vdid       =v.vdid"
            strSQL &= " AND i.acqtypeid  =t.acqtypeid"
            strSQL &= " AND uc.upid      =i.upid"
            strSQL &= " AND uc.budgetid  =bd.budgetid"
            ' Each filter is added only when its combo is not on the sentinel. The identical block
            ' is repeated for part b below, so both halves of the join see the same rows.
            If cmblocation.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
            End If
            If cmbVendor.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.vdid=" & cmbVendor.SelectedValue.ToString
            End If
            If cmbBudgetYear.SelectedValue.ToString <> getMessage("[ทั้งหมด]") Then
                strSQL &= " and bd.year='" & cmbBudgetYear.Text.Replace("'", "''") & "'"
            End If
            If cmbSearchBudget.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.upid=" & cmbSearchBudget.SelectedValue.ToString
            End If
            strSQL &= " GROUP BY B.ACQBIBID,e.price"
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= ", NVL(v.VDNAMEENG,v.VDNAMETH)   ,NVL(t.ACQTYPEENG,t.ACQTYPEDESC) "
            Else
                strSQL &= ", NVL(v.VDNAMETH,v.VDNAMEENG)   ,NVL(t.ACQTYPEDESC,t.ACQTYPEENG) "
            End If
            strSQL &= ") a"
            ' The full outer join keeps groups of a that have no status-0 rows. Their noqty comes
            ' back null, which the loop below turns into 0.
            strSQL &= " FULL OUTER JOIN"
            strSQL &= " (SELECT b.acqbibid,"
            strSQL &= " (SELECT COUNT(acqitemid) FROM lib_acqexamine"
            strSQL &= " WHERE acqitemid = i.acqitemid AND status     =0 ) AS noqty,e.price,"
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " NVL(v.VDNAMEENG,v.VDNAMETH)     AS vdname,"
                strSQL &= " NVL(t.ACQTYPEENG,t.ACQTYPEDESC) AS ACQTYPEDESC"
            Else
                strSQL &= " NVL(v.VDNAMETH,v.VDNAMEENG)     AS vdname,"
                strSQL &= " NVL(t.ACQTYPEDESC,t.ACQTYPEENG) AS ACQTYPEDESC"
            End If
            strSQL &= " FROM lib_acqitem i,lib_acqbib b,lib_acqexamine e,lib_acqvendor v,lib_acqtype t,lib_acqbudget bd,"
            strSQL &= " lib_acqunitpolicy uc"
            strSQL &= "  WHERE i.acqbibid = b.acqbibid"
            strSQL &= " AND e.acqitemid  =i.acqitemid"
            strSQL &= " AND i.acqtypeid  =t.acqtypeid"
            strSQL &= " AND i.vdid       =v.vdid"
            strSQL &= " AND uc.upid      =i.upid"
            strSQL &= " AND uc.budgetid  =bd.budgetid"
            If cmblocation.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
            End If
            If cmbVendor.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.vdid=" & cmbVendor.SelectedValue.ToString
            End If
            If cmbBudgetYear.SelectedValue.ToString <> getMessage("[ทั้งหมด]") Then
                strSQL &= " and bd.year='" & cmbBudgetYear.Text.Replace("'", "''") & "'"
            End If
            If cmbSearchBudget.SelectedValue.ToString <> "9999" Then
                strSQL &= " and i.upid=" & cmbSearchBudget.SelectedValue.ToString
            End If
            ' Part b keeps only examine rows with status 0, and those are what noqty counts.
            strSQL &= " AND e.status     =0 ) b"
            strSQL &= " ON A.ACQBIBID = B.ACQBIBID AND A.PRICE = B.PRICE AND A.VDNAME = B.VDNAME AND A.ACQTYPEDESC = B.ACQTYPEDESC"
            strSQL &= " GROUP BY a.acqbibid,a.price,a.vdname,a.ACQTYPEDESC"
            strSQL &= " ORDER BY A.VDNAME,a.ACQTYPEDESC )"
            strSQL &= " GROUP BY VDNAME,ACQTYPEDESC"
            strSQL &= " order by ACQTYPEDESC,VDNAME"
            dt = objDb.GetRows(strSQL)
            Dim qty As Integer = 0
            ' An empty or null result just clears the grid, so stale rows from an earlier search
            ' do not remain.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                Dim noqty As String
                Dim recpqty As Integer = 0
                dgvSuggestion.Rows.Clear()
                For i As Integer = 0 To dt.Rows.Count - 1
                    noqty = dt.Rows(i).Item("noqty").ToString
                    recpqty = 0
                    ' Null noqty means nothing is outstanding, so the whole count is shown as
                    ' received. For example, recpqty 10 gives qty 10, received 10 and not received
                    ' 0.
                    If noqty = "" Then
                        noqty = "0"
                        recpqty = CInt(dt.Rows(i).Item("recpqty").ToString)
                    Else
                        noqty = dt.Rows(i).Item("noqty").ToString
                        ' Otherwise the received figure is the count minus noqty. For example,
                        ' recpqty 10 with noqty 3 shows 10, 7 and 3.
                        recpqty = CInt(dt.Rows(i).Item("recpqty").ToString) - CInt(noqty)
                    End If
                    qty = CInt(dt.Rows(i).Item("recpqty").ToString)
                    ' The column order here must match the grid's columns, because tsbPrint later
                    ' reads them by the names colqty, colrecpqty, colnorecpqty and colamount.
                    dgvSuggestion.Rows.Add((i + 1).ToString, dt.Rows(i).Item("vdname").ToString, dt.Rows(i).Item("ACQTYPEDESC").ToString, qty, recpqty, noqty,
                                           CDbl(dt.Rows(i).Item("total").ToString).ToString("#,##0.00"))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call QueryStatistic()
    End Sub

    ''' <summary>
    ''' Choosing a real year shows the budget panel and reloads its units for that year. Choosing
    ''' the sentinel hides the panel and clears the budget-unit selection.
    ''' </summary>
    Private Sub cmbBudgetYear_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbBudgetYear.SelectionChangeCommitted
        If cmbBudgetYear.SelectedValue.ToString <> getMessage("[ทั้งหมด]") Then
            pnlBudget.Visible = True
            Call Load_Budget(cmbBudgetYear.SelectedValue.ToString)
        Else
            cmbSearchBudget.SelectedIndex = -1
            pnlBudget.Visible = False
        End If
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If pnCondition.Visible Then
            pnCondition.Visible = False
        Else
            pnCondition.Visible = True
        End If
    End Sub


    Dim objVendor As UserControl
    Dim objBudget As UserControl
    Dim objExamine As UserControl

    ''' <summary>
    ''' Tab 0 reloads three filter combos and requeries, while cmbSearchBudget keeps its earlier
    ''' list. Tabs 1 to 3 dispose the previous user control and add a fresh one on every visit, so
    ''' their data is always rebuilt, and any error is ignored.
    ''' </summary>
    Private Sub tbStatistic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbStatistic.SelectedIndexChanged
        Select Case tbStatistic.SelectedIndex
            Case 0
                Call Load_location()
                Call Load_Vendor()
                Call Load_AllBudget()
                Call QueryStatistic()
            Case 1
                Try
                    If objVendor IsNot Nothing Then
                        TabPage2.Controls.Clear()
                        objVendor.Dispose()
                    End If
                    objVendor = New UcVendorStatistic
                    TabPage2.Controls.Add(objVendor)
                    objVendor.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
            Case 2
                Try
                    If objBudget IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        objBudget.Dispose()
                    End If
                    objBudget = New UcBudgetStatistic
                    TabPage3.Controls.Add(objBudget)
                    objBudget.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
            Case 3
                Try
                    If objExamine IsNot Nothing Then
                        TabPage4.Controls.Clear()
                        objExamine.Dispose()
                    End If
                    objExamine = New UcExamineStatistic
                    TabPage4.Controls.Add(objExamine)
                    objExamine.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Copies a grid into a DataTable whose column names are the grid column Names, with cell
    ''' values copied by index. Any exception returns Nothing.
    ''' </summary>
    Private Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
        Try
            Dim NexDataRow As DataRow
            Dim mydatatable As DataTable
            mydatatable = New DataTable(DataTableName)
            ' Despite its name, this holds the last column index, used as the inner loop bound.
            Dim rowCount As Integer = dtg.ColumnCount - 1
            For Each dtgCol As DataGridViewColumn In dtg.Columns
                Dim dcol As DataColumn
                dcol = New DataColumn
                dcol.ColumnName = dtgCol.Name
                mydatatable.Columns.Add(dcol)
            Next
            For Each dtgRows As DataGridViewRow In dtg.Rows
                NexDataRow = mydatatable.NewRow()
                For i As Integer = 0 To rowCount
                    NexDataRow(i) = dtgRows.Cells(i).Value
                Next
                mydatatable.Rows.Add(NexDataRow)
            Next
            Return mydatatable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds the report title from the active filters and converts the grid to a table. It then
    ''' adds docname, serverdate, locationname and total columns, and shows the statorder document
    ''' modally before restoring the cursor.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Dim dt As New DataTable
        Dim docName As String = getMessage("สถิติการสั่งซื้อ")
        If cmblocation.SelectedValue.ToString <> "9999" Then
            docName &= vbNewLine & getMessage(" สาขาห้องสมุด : ") & cmblocation.Text
        End If
        If cmbBudgetYear.SelectedValue.ToString <> getMessage("[ทั้งหมด]") Then
            docName &= getMessage(" ปีงบประมาณ : ") & cmbBudgetYear.Text
        End If
        If cmbSearchBudget.SelectedValue.ToString <> "9999" Then
            docName &= getMessage(" งบประมาณ : ") & cmbSearchBudget.Text
        End If
        Dim showLocation As Boolean = False
        dt = DataGridViewToDataTable(dgvSuggestion)
        dt.Columns.Add("docname", GetType(String))
        dt.Columns.Add("serverdate", GetType(String))
        dt.Columns.Add("locationname", GetType(String))
        dt.Columns.Add("sumqty", GetType(Int32))
        dt.Columns.Add("sumrecpqty", GetType(Int32))
        dt.Columns.Add("sumnoqty", GetType(Int32))
        dt.Columns.Add("sumprice", GetType(Double))
        If cmblocation.SelectedValue.ToString <> "9999" Then
            showLocation = True
        End If
        Dim sumqty As Integer
        Dim sumrecpqty As Integer
        Dim sumnoqty As Integer
        Dim sumprice As Double
        ' The totals are summed first, then written onto every row, because the report receives
        ' one flat table. For example, rows with colqty 10 and 5 both carry sumqty 15.
        For Each r As DataRow In dt.Rows
            sumqty += CInt(r("colqty").ToString)
            sumrecpqty += CInt(r("colrecpqty").ToString)
            sumnoqty += CInt(r("colnorecpqty").ToString)
            sumprice += CDbl(r("colamount").ToString)
        Next
        For Each r As DataRow In dt.Rows
            r("docname") = docName
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The server date is fetched for every row. English uses the short date format,
                ' and the other culture goes through ConvertLongDate.
                r("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
            Else
                r("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            End If
            r("sumqty") = sumqty
            r("sumrecpqty") = sumrecpqty
            r("sumnoqty") = sumnoqty
            r("sumprice") = sumprice
            ' The location name is filled only when a specific location is selected, so it stays
            ' empty for the unfiltered report.
            If showLocation Then
                r("locationname") = objClass.GetLocationName(cmblocation.SelectedValue.ToString)
            End If
        Next
        Dim frmReport As New FrmShowDocument(dt, FrmShowDocument.Doc.statorder)
        If frmReport.ShowDialog() = DialogResult.OK Then
        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class
