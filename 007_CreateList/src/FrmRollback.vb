' Lets a user pick a type, list its logged batch changes that have not yet been rolled back,
' inspect the before and after values of one batch, and write the stored pre-change values back
' for the ticked records. The constructor fills the type combo, and a type choice fills
' dgvGBTransac through getGBTransac. Viewing a batch runs ViewGBData, which builds objgb and fills
' dgvRbRecords through CmdGeneral. Update runs RollBack, which checks and restores each ticked
' row, logs it, marks the batch and reindexes, after which Result lists the outcome. objgb must be
' set by a view before RollBack reads it, and strSQL is shared scratch text reused by most
' methods.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports BelsaVik.Loading
Imports BelsaVik.Dates.DateTime
Imports System.Text.RegularExpressions

''' <summary>
''' Unbound batch list, bound record grid and two result grids share this form, with TabControl1
''' switching to tpresult after an update.
''' </summary>
Public Class FrmRollback
    Const formID As Integer = 16
    ''' <summary>
    ''' Shared by getCrlType, getGBTransac, CmdGeneral, RollBack and IsabletoUpdateTag; each
    ''' reassigns it before use, so no value survives from one call to the next.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Set only by ViewGBData; RollBack and IsabletoUpdateTag read gbaction, gbtablename,
    ''' gbtablefieldname and gbid from it, so a batch must have been viewed before Update is
    ''' pressed.
    ''' </summary>
    Private objgb As GBRollback
    ''' <summary>
    ''' dataIDs of rows whose status came back true; rebuilt on every Update click and read again by
    ''' btnResult_Click for the result labels.
    ''' </summary>
    Private success As List(Of String)
    Private failure As List(Of String)
    ''' <summary>
    ''' Table returned by RollBack with status and Error filled per row; btnResult_Click builds the
    ''' success and failure grids from it.
    ''' </summary>
    Private dtRollbackResult As DataTable

    Public Sub New()
        InitializeComponent()

        ' The header cell is swapped before getCrlType so the check column has its custom header
        ' before any data is bound.
        colrbchk.HeaderCell = New DatagridViewCheckBoxHeader

        ' Binding the combo can raise SelectedIndexChanged, which loads the first type's batches
        ' during construction.
        getCrlType()
    End Sub

    ''' <summary>
    ''' Writes a 1-based, thousands-grouped row number into column 0 just before paint, e.g. index
    ''' 1233 shows "1,234". Comparing first means the cell is only written when it differs, so
    ''' setting the value does not keep forcing further repaints.
    ''' </summary>
    Private Sub dgvSuccess_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvSuccess.RowPrePaint, dgvFailure.RowPrePaint
        Dim viewDatagridView As DataGridView = CType(sender, DataGridView)
        If Not Equals(viewDatagridView.Rows(e.RowIndex).Cells(0).Value, (e.RowIndex + 1).ToString("#,##0")) Then viewDatagridView.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub

    ''' <summary>
    ''' Same numbering for the bound record grid, addressed by column name since its column order
    ''' comes from the designer.
    ''' </summary>
    Private Sub dgvRbRecords_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvRbRecords.RowPrePaint
        If Not Equals(dgvRbRecords.Rows(e.RowIndex).Cells(colrbno.Name).Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvRbRecords.Rows(e.RowIndex).Cells(colrbno.Name).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub


    ''' <summary>
    ''' Draws the Data column itself so the two-line text built by CmdGeneral wraps inside the cell
    ''' bounds; header and row-header cells keep default painting.
    ''' </summary>
    Private Sub dgvRbRecords_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvRbRecords.CellPainting

        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        If e.ColumnIndex = dgvRbRecords.Columns(colData.Name).Index Then
            ' True also paints the selection colour, so selected cells still look selected under
            ' the custom text.
            e.PaintBackground(e.ClipBounds, True)
            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            Using textBrush As New SolidBrush(e.CellStyle.ForeColor)
                e.Graphics.DrawString(e.FormattedValue.ToString, e.CellStyle.Font, textBrush, e.CellBounds)
            End Using
            ' Handled stops the grid from painting its default single-line text over the drawn
            ' string.
            e.Handled = True
        End If
    End Sub

#Region "Review file"

    Private Sub tscCrlType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscCrlType.SelectedIndexChanged
        ' SelectedValue is Nothing when the list is empty, so no query is run without a type id.
        If tscCrlType.ComboBox.SelectedValue Is Nothing Then Exit Sub

        dgvGBTransac.Rows.Clear()
        getGBTransac(tscCrlType.ComboBox.SelectedValue.ToString)
    End Sub

    Private Sub tsbViewGBData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbViewGBData.Click
        ' Uses the current row rather than a click position; with no row selected nothing is
        ' loaded.
        If dgvGBTransac.CurrentRow Is Nothing Then Exit Sub
        Dim gbid As String = dgvGBTransac.CurrentRow.Cells(colgbid.Name).Value.ToString
        ViewGBData(gbid)
    End Sub

    Private Sub dgvGBTransac_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGBTransac.CellClick
        ' Header clicks report index -1 and would fail the row lookup below.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim col As Integer = e.ColumnIndex
        Select Case col
            ' Only the view column opens a batch; clicks on other columns do nothing.
            Case colgbview.Index
                ViewGBData(dgvGBTransac.Rows(e.RowIndex).Cells(colgbid.Name).Value.ToString)

        End Select
    End Sub

    ''' <summary>
    ''' Collects the ticked records into a table shaped the way RollBack reads it (dataID, linkID,
    ''' BeforeRollback, AfterRollback, and empty status and Error to be filled), runs RollBack
    ''' behind the loading window, then counts outcomes into the summary labels.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Not BelsaVik.Member.UserPrivilege.Permission("CRLROLLBACKPRIV") Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำการ Rollback"), "USER PRIVILEGE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Hides any summary from a previous run and resets the counters before anything can exit
        ' early.
        lblTotal.Visible = False
        lblSuccess.Visible = False
        lblFailure.Visible = False
        btnResult.Visible = False
        lblrtotal.Visible = True
        lblrSuccess.Visible = True
        lblrFailure.Visible = True
        success = New List(Of String)
        failure = New List(Of String)
        If dgvRbRecords.Rows.Count <= 0 Then Exit Sub
        Dim table As New DataTable
        table.Columns.Add("dataID")
        table.Columns.Add("linkID")
        table.Columns.Add("Data")
        table.Columns.Add("BeforeRollback")
        table.Columns.Add("AfterRollback")
        table.Columns.Add("status")
        table.Columns.Add("Error")
        For Each dgvRow As DataGridViewRow In dgvRbRecords.Rows
            If CBool(dgvRow.Cells(colrbchk.Name).Value) Then
                Dim newRow As DataRow = table.NewRow
                ' Cells are read by the grid column Name, while the table uses the names RollBack
                ' expects; BeforeRollback and AfterRollback keep the raw separator-delimited
                ' values, not the display text.
                newRow("dataID") = dgvRow.Cells("colid").Value.ToString
                newRow("linkID") = dgvRow.Cells("collinkid").Value.ToString
                newRow("Data") = dgvRow.Cells("colData").Value.ToString
                newRow("BeforeRollback") = dgvRow.Cells("colBeforeRollback").Value.ToString
                newRow("AfterRollback") = dgvRow.Cells("colAfterRollback").Value.ToString
                table.Rows.Add(newRow)
            End If
        Next

        ' Loading.Show runs RollBack with the table as the first item of e.Arguments and returns
        ' whatever RollBack leaves in e.Result, which is the table with status and Error set.
        Dim result As Object = BelsaVik.Loading.Show(AddressOf RollBack, "Rollback records ...", table)
        dtRollbackResult = CType(result, DataTable)
        If dtRollbackResult Is Nothing Then
            lblRvfTotal.Text = "Total 0 record"
            Exit Sub
        End If

        For Each dr As DataRow In dtRollbackResult.Rows
            ' status is a plain string column, so the Boolean RollBack stores reads back as "True"
            ' or "False"; a row RollBack never reached keeps an empty status and counts as a
            ' failure.
            If dr("status").ToString.ToLower = "true" Then
                success.Add(dr("dataID").ToString)
            Else
                failure.Add(dr("dataID").ToString)
            End If
        Next

        ' With 3 successes and 2 failures this reads "Total 5 records", "Success 3 records",
        ' "Failure 2 records".
        lblTotal.Text = String.Format("Total {0} records", (success.Count + failure.Count).ToString("#,##0"))
        lblSuccess.Text = String.Format("Success {0} records", success.Count.ToString("#,##0"))
        lblFailure.Text = String.Format("Failure {0} records", failure.Count.ToString("#,##0"))

        MessageBox.Show("ปรับปรุงข้อมูลเสร็จสิ้น", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblFailure.Visible = True
        lblSuccess.Visible = True
        lblTotal.Visible = True
        ' The Result button is shown only here, after dtRollbackResult has been filled by this
        ' click.
        btnResult.Visible = True
    End Sub

    Private Sub btnResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResult.Click
        ' Repeats the counts on the result tab and splits the returned rows into the success and
        ' failure grids.
        If dtRollbackResult.Rows.Count <= 0 Then Exit Sub
        lblrtotal.Visible = True
        lblrSuccess.Visible = True
        lblrFailure.Visible = True
        lblrtotal.Text = String.Format("Total {0} records", (success.Count + failure.Count).ToString("#,##0"))
        lblrSuccess.Text = String.Format("Success {0} records", success.Count.ToString("#,##0"))
        lblrFailure.Text = String.Format("Failure {0} records", failure.Count.ToString("#,##0"))

        dgvSuccess.Rows.Clear()
        dgvFailure.Rows.Clear()
        For Each row As DataRow In dtRollbackResult.Rows
            If row("status").ToString.ToLower = "true" Then
                ' The first cell is left blank for RowPrePaint to number; "linkid" finds the
                ' linkID column because DataTable column lookup ignores case when the name is
                ' unambiguous.
                dgvSuccess.Rows.Add(New Object() {"", row("linkid")})
            Else
                ' Failed rows carry the Error text set by RollBack, either the changed-data
                ' message or the database or exception text.
                dgvFailure.Rows.Add(New Object() {"", row("linkid"), row("Error")})
            End If
        Next
        TabControl1.SelectedTab = tpresult
    End Sub

    ''' <summary>
    ''' Filters the batch list by a case-insensitive substring of the field name and renumbers only
    ''' the visible rows; searching "title" shows rows whose field contains "Title", numbered 1, 2,
    ''' 3 in grid order, while an empty search shows and renumbers every row.
    ''' </summary>
    Private Sub tsbRvfSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRvfSearch.Click
        Dim k As Integer = 0
        Dim f As Boolean = True

        ' Commits any pending cell edit so the field values compared below are the committed ones.
        dgvGBTransac.EndEdit()
        If tstfieldSearch.Text.Trim = "" Then
            For Each row As DataGridViewRow In dgvGBTransac.Rows
                row.Visible = True
                k += 1
                row.Cells("ColNo").Value = k
            Next
        Else
            For Each gridRow As DataGridViewRow In dgvGBTransac.Rows
                f = LCase(CStr(gridRow.Cells("colgbField").Value)).Contains(LCase(tstfieldSearch.Text.Trim))
                gridRow.Visible = f
                If gridRow.Visible Then
                    k += 1
                    gridRow.Cells("ColNo").Value = k
                End If
            Next
        End If
        dgvGBTransac.Refresh()
    End Sub

    Private Sub tstfieldSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstfieldSearch.KeyUp
        ' Enter in the search box runs the same filter as the search button.
        If e.KeyCode = Keys.Enter Then tsbRvfSearch_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub getCrlType()
        ' Only active types flagged for batch changes, sorted by name ignoring case.
        strSQL = "select typeid, typename from lib_crltype where gbflag=1 and typestatus=:TypeStatus order by lower(typename)"

        Dim db As New DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSQL, New SQLParam(":TypeStatus", "1", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim DbError As String = db.GetError
            If DbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & DbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        ' DisplayMember and ValueMember are set before DataSource so a SelectedIndexChanged raised
        ' while binding already reads typeid as SelectedValue rather than the row object.
        tscCrlType.ComboBox.DisplayMember = "typename"
        tscCrlType.ComboBox.ValueMember = "typeid"
        tscCrlType.ComboBox.DataSource = dt
    End Sub

    ''' <summary>
    ''' Lists the batch entries of one type whose gbrollbackst is still 0, newest first by date then
    ''' time; the left joins supply the field's list name and the command name shown in the grid.
    ''' </summary>
    Private Sub getGBTransac(typeid As String)
        dgvGBTransac.Rows.Clear()
        strSQL = " select lib_gb.gbid, lib_gb.gbdate, lib_gb.gbtime ,"
        strSQL &= " lib_gb.gbfield, lib_gb.gbaction ,"
        strSQL &= " lib_crlfield.tablefieldname,lib_crlfield.LISTFIELDNAME , lib_gbcommand.cmdname"
        strSQL &= " from lib_gb left join lib_crltype on lib_gb.typeid = lib_crltype.typeid"
        strSQL &= " left join lib_crlfield on lib_gb.gbfield = lib_crlfield.fieldid"
        strSQL &= " left join lib_gbcommand on lib_gb.gbaction = lib_gbcommand.cmdid "
        ' Batches RollBack has marked with 1 drop out of this list on the next load.
        strSQL &= " where lib_gb.gbrollbackst = :gbrollbackst "
        strSQL &= " and lib_gb.typeid = :typeid"
        strSQL &= " and lib_crltype.gbflag = :gbflag"
        strSQL &= " order by gbdate desc, gbtime desc"

        Dim db As New DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSQL, New SQLParam(":gbrollbackst", "0", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":typeid", typeid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":gbflag", "1", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim DbError As String = db.GetError
            If DbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & DbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each row As DataRow In dt.Rows
            ' Adds one empty row and fills the last row, so ColNo equals the row count after the
            ' add: the first row gets 1, the second 2.
            dgvGBTransac.Rows.Add(1)
            Dim dgvRow As DataGridViewRow = dgvGBTransac.Rows(dgvGBTransac.Rows.Count - 1)
            dgvRow.Cells("ColNo").Value = dgvGBTransac.Rows.Count
            ' The stored date passes through to_ShortDate before CDate and is shown as day, short
            ' month name and four-digit year.
            dgvRow.Cells("Colgbdate").Value = CDate(to_ShortDate(row("gbdate").ToString)).ToString("dd MMM yyyy")

            dgvRow.Cells("colgbtime").Value = to_LongTime(row("gbtime").ToString)
            dgvRow.Cells("colgbField").Value = row("LISTFIELDNAME").ToString
            dgvRow.Cells("ColgbAction").Value = row("cmdname").ToString
            ' gbid kept in the row is what both view actions pass to ViewGBData.
            dgvRow.Cells("colgbid").Value = row("gbid").ToString
        Next
    End Sub

    ''' <summary>
    ''' Hides the previous update summary, loads the batch header into objgb and the text boxes,
    ''' enables Update according to objgb.EnableRollback, then loads the batch's records through
    ''' CmdGeneral into the record grid.
    ''' </summary>
    Public Sub ViewGBData(ByVal gbid As String)
        lblTotal.Visible = False
        lblSuccess.Visible = False
        lblFailure.Visible = False
        btnResult.Visible = False
        Try
            objgb = New GBRollback(gbid)
            txtgbcmd.Text = objgb.gbactionname
            txtgbField.Text = objgb.gbfieldname
            ' An empty stored date gives an empty box instead of reaching CDate.
            txtgbdate.Text = If(objgb.gbdate <> "", CDate(to_ShortDate(objgb.gbdate)).ToString("dd MMM yyyy"), "")
            txtgbtime.Text = to_LongTime(objgb.gbtime)
            btnUpdate.Enabled = objgb.EnableRollback
            ' Columns are not generated from the table; each designer column is mapped by
            ' DataPropertyName before DataSource is set so the binding fills them.
            dgvRbRecords.AutoGenerateColumns = False
            Dim DT As Object = BelsaVik.Loading.Show(AddressOf CmdGeneral, "Please wait ...", gbid)
            colid.DataPropertyName = "ID"
            colData.DataPropertyName = "Data"
            collinkid.DataPropertyName = "LinkID"
            colBeforeRollback.DataPropertyName = "BeforeRollback"
            colAfterRollback.DataPropertyName = "AfterRollback"
            dgvRbRecords.DataSource = CType(DT, DataTable)
            If dgvRbRecords IsNot Nothing Then
                lblRvfTotal.Text = "Total " + dgvRbRecords.Rows.Count.ToString("#,##0") + " record(s)"
            Else
                lblRvfTotal.Text = "Total 0 record"
            End If
        Catch ex As Exception
            ' Any exception from building objgb or binding the records ends up here as code
            ' 11.16.3.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs inside the loading window and returns, through e.Result, one row per stored record with
    ''' a display text and the raw before and after values for RollBack.
    ''' </summary>
    Private Sub CmdGeneral(sender As Object, e As BelsaVik.LoadingEventArgs)
        Dim dtResult As New DataTable
        dtResult.Columns.Add("Chk")
        dtResult.Columns.Add("ID")
        dtResult.Columns.Add("LinkID")
        dtResult.Columns.Add("Data")
        dtResult.Columns.Add("BeforeRollback")
        dtResult.Columns.Add("AfterRollback")
        ' An empty table is placed in e.Result first, so the early error exits still hand back a
        ' table with the expected columns.
        e.Result = dtResult
        Dim gbid As String = CType(e.Arguments, List(Of Object))(0)

        ' The aliases are crossed on purpose: the pre-change value (gbpredata) is what the record
        ' should become after rollback, and the post-change value (gbpostdata) is what it holds
        ' before rollback.
        strSQL = " select lib_gbdata.gbdataid, lib_gbdata.linkid , lib_gbdata.gbpredata afterrollback , lib_gbdata.gbpostdata beforerollback ,"
        strSQL &= " lib_gb.gbmark, lib_gb.gbsql"
        strSQL &= " from lib_gb , lib_gbdata where lib_gb.gbid = lib_gbdata.gbid and lib_gb.gbid  = :gbid "

        Dim db As New DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSQL, New SQLParam(":gbid", gbid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        Dim DbError As String = db.GetError
        If DbError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "1") & vbNewLine & DbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim dtSourceTable As New DataTable
        If dt.Rows.Count > 0 Then
            ' Every row shares the same lib_gb row because the join is on one gbid, so the first
            ' row's gbsql applies to all of them.
            If dt.Rows(0)("gbsql").ToString <> "" Then
                dtSourceTable = db.GetRows(dt.Rows(0)("gbsql").ToString)
                DbError = db.GetError
                If DbError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "2") & vbNewLine & DbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If
        For Each rowget As DataRow In dt.Rows
            Dim row As DataRow = dtResult.NewRow
            row("Chk") = "True"
            row("ID") = rowget("gbdataid").ToString
            row("LinkID") = rowget("linkid").ToString
            If rowget("gbsql").ToString = "" Then
                ' Without gbsql the raw values are shown directly on two lines, with character 31
                ' replaced by LibConfig.SubfieldCode for display.
                row("Data") = "Before Rollback" & vbTab & Replace(rowget("beforerollback").ToString, ChrW(31), LibConfig.SubfieldCode) & vbNewLine & _
                         "After Rollback" & vbTab & Replace(rowget("afterrollback").ToString, ChrW(31), LibConfig.SubfieldCode)
            Else
                ' With gbsql the stored values are ids looked up in its result's id column; quotes
                ' are doubled for the filter syntax, so O'Neil becomes 'O''Neil', and the first
                ' column of the first match is shown.
                Dim rBefore() As DataRow = dtSourceTable.Select("id = '" & rowget("beforerollback").ToString.Replace("'", "''") & "'")
                Dim rAfter() As DataRow = dtSourceTable.Select("id = '" & rowget("afterrollback").ToString.Replace("'", "''") & "'")
                Dim strData As String = ""
                ' A missing match leaves the label with an empty value rather than failing.
                If rBefore.Count > 0 Then
                    strData &= "Before Rollback" & vbTab & Replace(rBefore(0)(0).ToString, ChrW(31), LibConfig.SubfieldCode)
                Else
                    strData &= "Before Rollback" & vbTab
                End If
                strData &= vbNewLine
                If rAfter.Count > 0 Then
                    strData &= "After  Rollback" & vbTab & Replace(rAfter(0)(0).ToString, ChrW(31), LibConfig.SubfieldCode)
                Else
                    strData &= "After  Rollback" & vbTab
                End If
                row("Data") = strData
            End If
            ' The raw values are kept apart from the display text; RollBack splits these, not the
            ' Data text.
            row("BeforeRollback") = rowget("beforerollback").ToString
            row("AfterRollback") = rowget("afterrollback").ToString
            dtResult.Rows.Add(row)
        Next
        e.Result = dtResult
    End Sub

    Private Sub getGBDataRecords(ByVal gbid As String)
        Dim DT As Object = BelsaVik.Loading.Show(AddressOf getGBDataRecords, "Load a review file ...", gbid)
        Dim dt_before As DataTable = CType(DT, DataTable)
        If dt_before IsNot Nothing Then
            lblRvfTotal.Text = "Total " + dt_before.Rows.Count.ToString("#,##0") + " record(s)"
        Else
            lblRvfTotal.Text = "Total 0 record"
        End If

        dgvRbRecords.DataSource = dt_before
    End Sub

    Private Sub getGBDataRecords(sender As Object, e As BelsaVik.LoadingEventArgs)
        e.Result = Nothing
        ' Marquee style is used because the number of rows is not known in advance.
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        Dim gbid As String = CType(e.Arguments, List(Of Object))(0)

        strSQL = "select * data from lib_gbdata where gbid=:gbid "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":gbid", gbid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim DbError As String = db.GetError
            If DbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") & vbNewLine & DbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim result As New DataTable

        For Each row As DataRow In dt.Rows
            result.Rows.Add(row("gbpredata").ToString.Split(ChrW(18)))
        Next

        e.Result = result
    End Sub

    ''' <summary>
    ''' Builds one rollback statement from objgb.gbaction and the table or field names, then for
    ''' each ticked row checks the current data, executes the statement, logs the row to
    ''' lib_gbbackuprollback and stores status. Afterwards it marks the batch as rolled back and
    ''' reindexes the touched ids. Split raw values are bound by position: 0 as tag id, 1 and 2 as
    ''' indicator values, 3 as subfield, 4 as line number.
    ''' </summary>
    Private Sub RollBack(sender As Object, e As BelsaVik.LoadingEventArgs)
        Dim isDone As Boolean = False
        Dim db As New DbExecute
        Dim dt As DataTable = CType(CType(e.Arguments, List(Of Object))(0), DataTable)
        ' Setting the result first means the caller gets the argument table back even if the loop
        ' stops early.
        e.Result = dt
        ' Replaces "SUBFIELD_" plus the one character after it, ignoring case, so "subfield_a"
        ' becomes "SUBFIELD", the column name used by the subfield updates.
        Dim gbfield As String = System.Text.RegularExpressions.Regex.Replace(objgb.gbtablefieldname, "(SUBFIELD_).", "SUBFIELD", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim rbSQL As String = ""
        ' The column names in these updates come from objgb rather than from parameters, since
        ' column names cannot be bound.
        Select Case CInt(objgb.gbaction)
            Case 6
                rbSQL = "delete from lib_bibdirdf where bibid = :ID and tagid = :tagid and to_char(subfield) = :subfield"
            Case 7 'add a tag
                rbSQL = "insert into lib_bibdirdf (bibid , tagid , subfield, linenumber) values(:bibid , :tagid , :subfield, :linenum)"
            Case 8 'update a Indicator1
                rbSQL = "update lib_bibdirdf set " & objgb.gbtablefieldname & " = :val where bibid = :ID and tagid = :tagid and to_char(subfield) = :subfield and indicator1 = :indicator"
            Case 9 'update a Indicator2
                rbSQL = "update lib_bibdirdf set " & objgb.gbtablefieldname & " = :val where bibid = :ID and tagid = :tagid and to_char(subfield) = :subfield and indicator2 = :indicator"
            Case 10, 11 'update a Subfield value
                rbSQL = "update lib_bibdirdf set " & gbfield & " = :val where bibid = :ID and tagid = :tagid and to_char(subfield) = :subfield "
            Case 12, 13, 14, 15, 16, 17
                rbSQL = "update lib_bibdirdf set " & gbfield & " = :val where bibid = :ID and tagid = :tagid and to_char(subfield) = :subfield "
            Case 5          'change the leader of record
                ' The leader action targets lib_bibleader or the 007 or 008 tag depending on the
                ' stored view name; any other view leaves rbSQL empty.
                If objgb.gbtablename.ToLower = "v_bibleader" Then
                    rbSQL = "update lib_bibleader set leader=:val where bibid=:ID "
                ElseIf objgb.gbtablename.ToLower.StartsWith("v_bib007") Then
                    rbSQL = "update lib_bibdirdf set subfield=:val where bibid=:ID and tagid='007' "
                ElseIf objgb.gbtablename.ToLower.StartsWith("v_bib008") Then
                    rbSQL = "update lib_bibdirdf set subfield=:val where bibid=:ID and tagid='008' "
                End If
            ' Other actions update one column of one of four tables keyed by its own id; an
            ' unlisted table leaves rbSQL empty.
            Case Else
                Select Case objgb.gbtablename.ToLower
                    Case "lib_item"
                        rbSQL = "update lib_item set " & objgb.gbtablefieldname & " = :val where itemid = :ID "
                    Case "lib_bibinfo"
                        rbSQL = "update lib_bibinfo set " & objgb.gbtablefieldname & " = :val where bibid = :ID "
                    Case "lib_ptmember"
                        rbSQL = "update lib_ptmember set " & objgb.gbtablefieldname & " = :val where memberid = :ID "
                    Case "lib_ptuser"
                        rbSQL = "update lib_ptuser set " & objgb.gbtablefieldname & " = :val where userid = :ID "
                End Select
        End Select
        ' linkIDs whose rollback statement was run, collected for reindexing; rows of the Case
        ' Else actions are not added.
        Dim id As New List(Of String)
        For Each row As DataRow In dt.Rows
            isDone = False
            ' Actions 5 to 10 and 12 to 17 must pass IsabletoUpdateTag first; 11 and every other
            ' action go straight to execution.
            Select Case CInt(objgb.gbaction)
                Case 5 To 10, 12 To 17   'call isableto update column
                    isDone = IsabletoUpdateTag(row)
                    If Not isDone Then
                        row("Error") = "The data has been changed."
                    End If
                Case Else
                    isDone = True
            End Select
            Dim aval() As String = row("AfterRollback").ToString.Split(ChrW(18))
            Dim bval() As String = row("beforeRollback").ToString.Split(ChrW(18))

            ' An empty statement stops the loop at the first row, so no row is executed or logged
            ' and every status stays empty, which btnUpdate_Click counts as failure.
            If rbSQL = "" Then
                isDone = False
                MessageBox.Show("Generate Rollback SQL Failed", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End If
            If isDone Then
                Try
                    Select Case CInt(objgb.gbaction)
                        Case 6
                            db.Execute(rbSQL, New SQLParam(":ID", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 7
                            ' The restored subfield is bound as a Clob, unlike the Varchar2
                            ' subfield matches used in the other cases.
                            db.Execute(rbSQL, New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", aval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", aval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Clob, 100), New SQLParam(":linenum", aval(4), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 8
                            db.Execute(rbSQL, New SQLParam(":val", aval(1), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", aval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", aval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":indicator", bval(1), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 9
                            db.Execute(rbSQL, New SQLParam(":val", aval(2), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", aval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", aval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":indicator", bval(2), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 10
                            db.Execute(rbSQL, New SQLParam(":val", aval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 11
                            db.Execute(rbSQL, New SQLParam(":val", aval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 12, 13, 14, 15, 16, 17
                            db.Execute(rbSQL, New SQLParam(":val", aval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":bibid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case 5
                            db.Execute(rbSQL, New SQLParam(":val", row("AfterRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":ID", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                            id.Add(row("linkID").ToString)
                        Case Else
                            db.Execute(rbSQL, New SQLParam(":val", row("AfterRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":ID", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    End Select
                    ' Database failures arrive through GetError rather than an exception; both
                    ' paths clear isDone and store the reason in Error.
                    If db.GetError <> "" Then
                        isDone = False
                        row("Error") = db.GetError
                    End If
                Catch ex As Exception
                    isDone = False
                    row("Error") = ex.ToString
                End Try
            End If
            ' Every row that reaches this point is logged, whether restored or not, with status
            ' "1" or "0".
            strSQL = "insert into lib_gbbackuprollback (gbid, gbdataid, linkid, gbpredata,gbpostdata, status)"
            strSQL &= "values(:gbid, :gbdataid, :linkid , :gbpredata, :gbpostdata, :status )"
            db.Execute(strSQL, New SQLParam(":gbid", objgb.gbid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":gbdataid", row("dataID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":linkid", row("linkID").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":gbpredata", row("BeforeRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":gbpostdata", row("AfterRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":status", If(isDone, "1", "0"), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            ' The Boolean is stored into a string column as "True" or "False", which the callers
            ' compare in lower case.
            row("status") = isDone
        Next
        ' The gbrollbackst = 0 guard changes the batch only once; after this getGBTransac no
        ' longer lists it.
        strSQL = "update lib_gb set gbrollbackst = 1 where gbid = :gbid and gbrollbackst = 0"
        db.Execute(strSQL, New SQLParam(":gbid", objgb.gbid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
        End If
        If id IsNot Nothing Then
            Dim solr As New SolrIndex
            For Each idt As String In id
                ' The second argument is True when the id starts with a lowercase "b".
                solr.UpdateIndex(idt, idt.StartsWith("b"))
            Next
        End If
        e.Result = dt
    End Sub

    ''' <summary>
    ''' Confirms the current database row still matches what the rollback expects: for 6, 10 to 17
    ''' the tag and subfield must exist; for 7 the tag must be absent; for 8 and 9 the indicator
    ''' must still hold the before value; for 5 the leader or 007/008 subfield must equal the whole
    ''' before value. Any database error, exception or unlisted action gives False.
    ''' </summary>
    Private Function IsabletoUpdateTag(ByVal row As DataRow) As Boolean
        IsabletoUpdateTag = False
        Dim dt As DataTable = Nothing
        Dim sqlText As String = ""
        Dim db As New DbExecute
        Dim bval() As String = row("beforeRollback").ToString.Split(ChrW(18))
        Try
            Select Case CInt(objgb.gbaction)
                Case 6
                    sqlText = "select * from lib_bibdirdf where bibid = :bibid and tagid = :tagid and to_char(subfield) = :subfield"
                    dt = db.GetRows(sqlText, New SQLParam(":bibid", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count > 0
                Case 7
                    sqlText = "select * from lib_bibdirdf where bibid = :bibid and tagid = :tagid  "
                    dt = db.GetRows(sqlText, New SQLParam(":bibid", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count <= 0   'if no tagdata then it can add data 
                Case 10, 11, 12, 13, 14, 15, 16, 17 ' check data is existing or alreay change?
                    sqlText = "select * from lib_bibdirdf where bibid = :bibid and tagid = :tagid and to_char(subfield) = :subfield "
                    dt = db.GetRows(sqlText, New SQLParam(":bibid", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count > 0
                Case 5
                    ' The leader case compares the whole beforeRollback string, not a split piece.
                    If objgb.gbtablename.ToLower = "v_bibleader" Then
                        strSQL = "select leader from lib_bibleader where bibid=:ID and leader = :val "
                        dt = db.GetRows(strSQL, New SQLParam(":ID", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":val", row("beforeRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    ElseIf objgb.gbtablename.ToLower.StartsWith("v_bib007") Then
                        ' The view name is joined in so only bibids present in that view match.
                        strSQL = "select a.subfield from lib_bibdirdf a, " & objgb.gbtablename & " b where a.bibid=b.bibid and a.bibid=:ID and a.tagid=:TagID and to_char(a.subfield) = :subfield "
                        dt = db.GetRows(strSQL, New SQLParam(":ID", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":TagID", "007", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", row("beforeRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    ElseIf objgb.gbtablename.ToLower.StartsWith("v_bib008") Then
                        strSQL = "select a.subfield from lib_bibdirdf a, " & objgb.gbtablename & " b where a.bibid=b.bibid and a.bibid=:ID and a.tagid=:TagID and to_char(a.subfield) = :subfield"
                        dt = db.GetRows(strSQL, New SQLParam(":ID", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":TagID", "008", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", row("beforeRollback").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    End If
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count > 0    'return  false if the subfield have been changed
                Case 8  'update a Indicator1
                    sqlText = "select * from lib_bibdirdf where bibid = :bibid and tagid = :tagid and to_char(subfield) = :subfield  and indicator1 = :indicator "
                    dt = db.GetRows(sqlText, New SQLParam(":bibid", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":indicator", bval(1), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count > 0
                Case 9  'update a Indicator2
                    sqlText = "select * from lib_bibdirdf where bibid = :bibid and tagid = :tagid and to_char(subfield) = :subfield  and indicator2 = :indicator "
                    dt = db.GetRows(sqlText, New SQLParam(":bibid", row("linkid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":tagid", bval(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":subfield", bval(3), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New SQLParam(":indicator", bval(2), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    If db.GetError <> "" Then
                        Return False
                    End If
                    Return dt.Rows.Count > 0
            End Select
        Catch ex As Exception
            Return False
        End Try
        ' Reached only for an action with no case above, returning the initial False.
        Return IsabletoUpdateTag
    End Function


    Private Sub tsbrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbrefresh.Click
        ' Reloads the selected type's batches, e.g. to drop a batch just marked as rolled back.
        If tscCrlType.ComboBox.SelectedValue Is Nothing Then Exit Sub

        dgvGBTransac.Rows.Clear()
        getGBTransac(tscCrlType.ComboBox.SelectedValue.ToString)
    End Sub

#End Region

    ''' <summary>
    ''' Ticks every bound record after each binding, so a viewed batch starts fully selected for
    ''' rollback.
    ''' </summary>
    Private Sub dgvPreview_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvRbRecords.DataBindingComplete
        For Each row As DataGridViewRow In dgvRbRecords.Rows
            row.Cells(colrbchk.Name).Value = True
        Next
    End Sub

End Class
