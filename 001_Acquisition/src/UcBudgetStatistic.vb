' Shows acquisition counts per unit policy and budget year, filtered by library location and
' budget year: how many items were received, how many of those have an examine record with status
' 0, and the difference between the two. Construction calls Refresh, which binds the location
' combo, then the budget-year combo, and then runs QueryStatistic, which reads both combos'
' SelectedValue to build its SQL. The query result fills dgvSuggestion. Printing turns that grid
' back into a DataTable, adds title, date and total columns, and passes it to FrmShowDocument.
' Each loader overwrites the shared strSQL field before it uses it.
Imports BelsaVik
Imports BelsaVik.Library
Public Class UcBudgetStatistic
    ''' <summary>
    ''' Used as the second part of the error codes shown in warning boxes, so a failed query shows
    ''' "06.&lt;formId&gt;.3.1" and the two combo loaders use sub-codes 1 and 2.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcBudgetStatistic
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim strSQL As String = ""
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Refresh()
    End Sub
    ''' <summary>
    ''' The order matters because QueryStatistic reads SelectedValue from both combos, so the combos
    ''' must be bound before the query runs.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_location()
        Call Load_AllBudget()
        Call QueryStatistic()
    End Sub
    ''' <summary>
    ''' Lists the years of every budget whose budgetid is not 0, newest first, then appends one
    ''' "all" row whose year column holds the localized label. That label is both the display and
    ''' the value, so QueryStatistic and tsbPrint_Click recognise "all" by comparing SelectedValue
    ''' with the same localized message. When there are no budgets the combo is left unbound.
    ''' </summary>
    Private Sub Load_AllBudget()
        Try
            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "select year from lib_acqbudget where budgetid<>0 order by year desc"
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' The "all" row is appended after the sorted years, so it is listed last, but
            ' SelectValue makes it the default selection.
            Dim iRow As DataRow = dt.NewRow
            iRow("year") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
            dt.Rows.Add(iRow)
            cmbBudgetYear.DataSource = dt
            cmbBudgetYear.DisplayMember = dt.Columns("year").ToString
            cmbBudgetYear.ValueMember = dt.Columns("year").ToString
            SelectValue(cmbBudgetYear, MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]"))
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Takes its SQL from objPolicy.Location(), appends an "all locations" row and preselects the
    ''' configured LocationID. With no rows the combo stays unbound, and a Nothing table makes
    ''' dt.Rows throw into the Catch, which shows code 2.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Dim iRow As DataRow = dt.NewRow
                ' The id "9999" marks "all locations"; QueryStatistic and tsbPrint_Click compare
                ' SelectedValue with this string to decide whether to filter by location.
                iRow("LOCATIONID") = "9999"
                iRow("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(iRow)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(cmblocation, LibConfig.LocationID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Builds two grouped subqueries over the same six-table join. Subquery a counts all items per
    ''' upid, year and unit name as recpqty, and subquery b counts only items whose examine status
    ''' is 0 as noqty. The two are full-outer-joined on upid. The culture branches differ only in
    ''' NVL order: English prefers unitnameeng and falls back to unitnamethai, and every other
    ''' culture does the reverse.
    ''' </summary>
    Private Sub QueryStatistic()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT  * FROM"
                strSQL &= " (SELECT i.upid,bd.year,count(i.acqitemid) AS recpqty,"
                strSQL &= " NVL(u.unitnameeng,u.unitnamethai) AS unitname"
                strSQL &= " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,"
                strSQL &= " lib_acqunitpolicy uc,lib_acqbudget bd,lib_acqunit u"
                strSQL &= " WHERE i.acqbibid = b.acqbibid"
                strSQL &= " AND e.acqitemid  =i.acqitemid"
                strSQL &= " AND i.upid=uc.upid"
                strSQL &= " and uc.unitid=u.unitid"
                strSQL &= " and uc.budgetid=bd.budgetid"
                ' The same location and year filters are repeated inside both subqueries so that a
                ' and b count the same set of items. CLng makes a non-numeric location value
                ' throw, and the Catch then reports code 3.
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL &= " and i.locationid=" & CLng(cmblocation.SelectedValue.ToString)
                End If
                If cmbBudgetYear.SelectedValue.ToString <> MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]") Then
                    ' The year is sent as a quoted literal, with any single quote doubled so it
                    ' stays inside the string.
                    strSQL &= " and bd.year='" & cmbBudgetYear.SelectedValue.ToString.Replace("'", "''") & "'"
                End If
                strSQL &= " GROUP BY i.upid,bd.year,"
                strSQL &= " NVL(u.unitnameeng, u.unitnamethai)) a"
                ' Subquery b uses all of a's conditions plus e.status=0, so each upid in b also
                ' appears in a. A upid with no status-0 items comes back with an empty noqty.
                strSQL &= " FULL OUTER JOIN"
                strSQL &= " (SELECT i.upid,bd.year,count(i.acqitemid) AS noqty,"
                strSQL &= " NVL(u.unitnameeng,u.unitnamethai) AS unitname"
                strSQL &= " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,"
                strSQL &= " lib_acqunitpolicy uc,lib_acqbudget bd,lib_acqunit u"
                strSQL &= " WHERE i.acqbibid = b.acqbibid"
                strSQL &= " AND e.acqitemid  =i.acqitemid"
                strSQL &= " AND i.upid=uc.upid"
                strSQL &= " and uc.unitid=u.unitid"
                strSQL &= " and uc.budgetid=bd.budgetid"
                strSQL &= " and e.status=0"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL &= " and i.locationid=" & CLng(cmblocation.SelectedValue.ToString)
                End If
                If cmbBudgetYear.SelectedValue.ToString <> MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]") Then
                    strSQL &= " and bd.year='" & cmbBudgetYear.SelectedValue.ToString.Replace("'", "''") & "'"
                End If
                strSQL &= " GROUP BY i.upid,bd.year,"
                strSQL &= " NVL(u.unitnameeng, u.unitnamethai)) b"
                strSQL &= " ON a.upid = b.upid"
                ' Rows are sorted by a's year and then by unit name, in whichever name language
                ' the NVL chose.
                strSQL &= " ORDER BY a.year,a.unitname"
            Else
                ' Non-English cultures take the same query but show the Thai unit name first,
                ' falling back to the English name.
                strSQL = "SELECT  * FROM"
                strSQL &= " (SELECT i.upid,bd.year,count(i.acqitemid) AS recpqty,"
                strSQL &= " NVL(u.unitnamethai,u.unitnameeng) AS unitname"
                strSQL &= " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,"
                strSQL &= " lib_acqunitpolicy uc,lib_acqbudget bd,lib_acqunit u"
                strSQL &= " WHERE i.acqbibid = b.acqbibid"
                strSQL &= " AND e.acqitemid  =i.acqitemid"
                strSQL &= " AND i.upid=uc.upid"
                strSQL &= " and uc.unitid=u.unitid"
                strSQL &= " and uc.budgetid=bd.budgetid"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL &= " and i.locationid=" & CLng(cmblocation.SelectedValue.ToString)
                End If
                If cmbBudgetYear.SelectedValue.ToString <> MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]") Then
                    strSQL &= " and bd.year='" & cmbBudgetYear.SelectedValue.ToString.Replace("'", "''") & "'"
                End If
                strSQL &= " GROUP BY i.upid,bd.year,"
                strSQL &= " NVL(u.unitnamethai, u.unitnameeng)) a"
                strSQL &= " FULL OUTER JOIN"
                strSQL &= " (SELECT i.upid,bd.year,count(i.acqitemid) AS noqty,"
                strSQL &= " NVL(u.unitnamethai,u.unitnameeng) AS unitname"
                strSQL &= " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,"
                strSQL &= " lib_acqunitpolicy uc,lib_acqbudget bd,lib_acqunit u"
                strSQL &= " WHERE i.acqbibid = b.acqbibid"
                strSQL &= " AND e.acqitemid  =i.acqitemid"
                strSQL &= " AND i.upid=uc.upid"
                strSQL &= " and uc.unitid=u.unitid"
                strSQL &= " and uc.budgetid=bd.budgetid"
                strSQL &= " and e.status=0"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL &= " and i.locationid=" & CLng(cmblocation.SelectedValue.ToString)
                End If
                If cmbBudgetYear.SelectedValue.ToString <> MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]") Then
                    strSQL &= " and bd.year='" & cmbBudgetYear.SelectedValue.ToString.Replace("'", "''") & "'"
                End If
                strSQL &= " GROUP BY i.upid,bd.year,"
                strSQL &= " NVL(u.unitnamethai, u.unitnameeng)) b"
                strSQL &= " ON a.upid = b.upid"
                strSQL &= " ORDER BY a.year,a.unitname"
            End If
            dt = db.GetRows(strSQL)
            Dim srecpqty As Integer = 0
            ' An empty or missing result still clears the grid, so rows from a previous search do
            ' not stay on screen.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
                Exit Sub
            End If
            dgvSuggestion.Rows.Clear()
            ' An empty noqty, which the outer join leaves when no item has status 0, is shown as 0
            ' and qty equals recpqty. Otherwise qty is recpqty minus noqty; for example, recpqty
            ' 10 and noqty 3 put 10, 7 and 3 in the grid. The first cell is a running row number
            ' starting at 1.
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim noqty As String = dt.Rows(i)("noqty").ToString
                Dim qty As Integer = 0
                If noqty = "" Then
                    noqty = "0"
                    qty = CInt(dt.Rows(i)("recpqty").ToString)
                Else
                    noqty = dt.Rows(i)("noqty").ToString
                    qty = CInt(dt.Rows(i)("recpqty").ToString) - CInt(noqty)
                End If
                srecpqty = CInt(dt.Rows(i)("recpqty").ToString)
                ' Values are placed by position, so their order must match the grid's column
                ' order; tsbPrint_Click later reads colrecpqty, colqty and colnorecpqty by name.
                dgvSuggestion.Rows.Add((i + 1).ToString, dt.Rows(i)("year").ToString, _
                                       dt.Rows(i)("unitname").ToString, srecpqty, qty, _
                                       noqty, dt.Rows(i)("upid").ToString)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the query again with the current combo selections; the combo lists themselves are not
    ''' reloaded.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call QueryStatistic()
    End Sub
    ''' <summary>
    ''' Shows or hides the filter panel.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition.Visible = True Then
            pnCondition.Visible = False
        Else
            pnCondition.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid's column names and each row's cell values by position into a new table. The
    ''' new DataColumns use the default String type, so numbers arrive as text, and that is why
    ''' tsbPrint_Click parses them with CInt. Any exception during the copy returns Nothing.
    ''' </summary>
    Private Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
        Try
            Dim iCols As DataColumn, iRows As DataRow, dt As DataTable
            dt = New DataTable(DataTableName)
            Dim iColCount As Integer = dtg.ColumnCount - 1
            For Each iColumn As DataGridViewColumn In dtg.Columns
                iCols = New DataColumn
                iCols.ColumnName = iColumn.Name
                dt.Columns.Add(iCols)
            Next
            For Each dr As DataGridViewRow In dtg.Rows
                iRows = dt.NewRow
                For i As Integer = 0 To iColCount
                    iRows(i) = dr.Cells(i).Value
                Next
                dt.Rows.Add(iRows)
            Next
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds the report title from the current filters, adds the grid totals and the server date
    ''' to every row, and opens the statbudget document.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Try
        Dim dt As New DataTable
        Dim checklocation As Boolean = False
        Dim title As String = MessageLanguage.getMessage(Me.GetType(), "สถิติการสั่งซื้อ")
        If cmblocation.SelectedValue.ToString <> "9999" Then
            title &= ControlChars.NewLine & MessageLanguage.getMessage(Me.GetType(), " สาขาห้องสมุด : ") & cmblocation.Text
        End If
        If cmbBudgetYear.SelectedValue.ToString <> MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]") Then
            ' The year text is joined to the title without a line break, after the location line
            ' if there is one.
            title &= MessageLanguage.getMessage(Me.GetType(), " ปีงบประมาณ : ") & cmbBudgetYear.Text
        End If
        dt = DataGridViewToDataTable(dgvSuggestion)
        dt.Columns.Add("docname", GetType(System.String))
        dt.Columns.Add("serverdate", GetType(System.String))
        dt.Columns.Add("locationname", GetType(System.String))
        dt.Columns.Add("sumqty", GetType(System.Int32))
        dt.Columns.Add("sumrecpqty", GetType(System.Int32))
        dt.Columns.Add("sumnoqty", GetType(System.Int32))
        dt.Columns.Add("sumprice", GetType(System.Double))
        If cmblocation.SelectedValue.ToString <> "9999" Then
            checklocation = True
        End If
        Dim qty As Integer
        Dim recpqty As Integer
        Dim noqty As Integer
        ' The totals are summed before the second loop, so every row carries the same grand
        ' totals; for example, rows with qty 7 and 5 both get sumqty 12.
        For Each row As DataRow In dt.Rows
            qty += CInt(row("colqty").ToString)
            recpqty += CInt(row("colrecpqty").ToString)
            noqty += CInt(row("colnorecpqty").ToString)
        Next
        For Each row As DataRow In dt.Rows
            row("docname") = title
            ' English reports show a short date from the server date, and other cultures pass the
            ' server date through objClass.ConvertLongDate.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                row("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
            Else
                row("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            End If
            row("sumqty") = qty
            row("sumrecpqty") = recpqty
            row("sumnoqty") = noqty
            ' locationname is filled only when a single location is selected; for "all locations"
            ' it stays empty.
            If checklocation = True Then
                row("locationname") = objClass.GetLocationName(cmblocation.SelectedValue.ToString)
            End If
        Next
        ' The dialog result is not used, and the form is disposed once it closes.
        Dim strDoc As FrmShowDocument = New FrmShowDocument(dt, FrmShowDocument.Doc.statbudget)
        If strDoc.ShowDialog = DialogResult.OK Then
        End If
        strDoc.Dispose()
        Finally
        ' The cursor goes back to normal after the report dialog closes or when the print stops on an exception.
        Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
