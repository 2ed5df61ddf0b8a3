' Lets the user pick a send date and time for each delivery location. The constructor takes
' location ids, and Loaddata reads each location's weekly service slots (a weekday and a time)
' from the database. GetNextSVTime then proposes each location's nearest upcoming slot as a grid
' row. Clicking the edit cell opens FrmDDSelectTimeSendList with a month of slots from getdayList,
' so the proposal can be replaced. Saving, or double-clicking a row, copies the choice into
' dtgroup as a separate date and time and closes the form with OK; both slot builders call
' TimeServer before reading dateserver.
Imports BelsaVik
Public Class FrmDDSelectTimesSendRound
    Private Const FormID As Integer = 40
    Private strSQL As String

    ''' <summary>
    ''' Result table for the caller, with one row per chosen location: ddsenddate holds yyyyMMdd and
    ''' ddsendtime holds the stored slot time. Only the save handler and the double-click handler
    ''' fill it.
    ''' </summary>
    Public dtgroup As DataTable
    Public responseOfficer As String
    ''' <summary>
    ''' Every service slot of the requested locations, as one row per location, weekday and time. It
    ''' is loaded once and reused by the edit cell when building the longer slot list.
    ''' </summary>
    Private dtlocationSvtime As DataTable

    ''' <summary>
    ''' Location ids to show. An empty list leaves the query unfiltered, but no grid rows appear,
    ''' because rows are built by walking this list.
    ''' </summary>
    Private locationLst As New List(Of String)

    Public Sub New(Optional ByVal llst As List(Of String) = Nothing)

        ' This call is required by the designer.
        InitializeComponent()
        If Not IsNothing(llst) Then : locationLst = llst : End If

        ' Add any initialization after the InitializeComponent() call.
        dtgroup = New DataTable
        dtgroup.Columns.Add("ddlocationid")
        dtgroup.Columns.Add("ddsenddate")
        dtgroup.Columns.Add("ddsendtime")

        Loaddata()
    End Sub

    Private Sub Loaddata()

        dtlocationSvtime = New DataTable
        Try
            strSQL = "select l.ddlocationid , l.ddlocationname, t.ddsdayofweek,t.ddstime from lib_ddlocation l, lib_ddservicedate t"
            strSQL += " where l.ddlocationid = t.ddlocationid  "
            ' Each id is wrapped in single quotes with embedded quotes doubled, e.g. ids 12 and
            ' a'b become in ('12','a''b').
            If locationLst.Count > 0 Then : strSQL += " and l.ddlocationid in (" & String.Join(",", locationLst.Select(Function(x) "'" & Replace(x, "'", "''") & "'")) & ")" : End If

            Dim C As New Database.DbExecute
            dtlocationSvtime = C.GetRows(strSQL)
            If C.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") + vbNewLine + C.GetError)

            ''40.1.1 Processing data in grid form
            For Each itm As String In locationLst
                Dim dr As DataRow() = dtlocationSvtime.Select("ddlocationid = " & itm)
                ' A location with no configured slots gets no grid row.
                If dr.Count = 0 Then : Continue For : End If

                Dim dtresult = GetNextSVTime(dr.CopyToDataTable, itm)
                Dim ddsendate As String = dtresult.Rows(0)("displaydate").ToString

                ' Grid cells in order: location name, shown date, location id (colddlocationid),
                ' and the value text "yyyyMMdd time" (coldateval), which save later splits.
                dgvSenddate.Rows.Add(dtlocationSvtime.Select("ddlocationid = '" & itm & "'")(0)("ddlocationname").ToString, ddsendate, itm, dtresult.Rows(0)("valuesdate").ToString)
                If Trim(dtresult.Rows(0)("displaydate").ToString) <> "" Then
                    Dim d As DateTime = dtresult.Rows(0)("displaydate").ToString
                    ' Marks a slot red when it is less than a whole hour ahead. VB DateDiff
                    ' truncates the elapsed span by day and by hour, so a slot 40 minutes away
                    ' gives 0 for both and turns red, while one 90 minutes away gives 1 hour and
                    ' keeps the default colour.
                    If DateDiff(DateInterval.Day, dateserver, d) = 0 Then
                        If DateDiff(DateInterval.Hour, dateserver, d) = 0 Then
                            dgvSenddate.Rows(dgvSenddate.Rows.Count - 1).Cells("colsenddate").Style.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") + vbNewLine + ex.Message)
        End Try
    End Sub

    ''40.1.2 Get SVTime
    Public Function GetNextSVTime(ByVal dt As DataTable, ByVal ddlocationid As String) As DataTable
        TimeServer()
        Dim resultdt = New DataTable
        resultdt.Columns.Add("displaydate")
        resultdt.Columns.Add("valuesdate")

        Dim dS As DateTime = dateserver
        ' The scan covers the server date plus 0 to 7 days. dumdate grows by whole days from dS,
        ' so it equals dE after exactly eight passes, and today's weekday is checked again a week
        ' later.
        Dim dE As DateTime = dateserver.AddDays(8)


        Dim dumdate As DateTime = dS
        Try
            If dt.Rows.Count > 0 Then
                While dumdate <> dE
                    ' Stops at the first accepted slot, so at most one row is returned.
                    If resultdt.Rows.Count > 0 Then : Exit While
                    End If
                    Dim currdow As Integer = dumdate.DayOfWeek
                    ' Slots for this weekday come back earliest first, so the first one accepted
                    ' is the nearest.
                    Dim adr() As DataRow = dt.Select("ddlocationid = " & ddlocationid & " and ddsdayofweek = " & currdow, "ddstime ASC")
                    If adr.Count > 0 Then
                        For L As Integer = 0 To adr.Length - 1
                            ' Joins the scanned date with the slot time to give a full timestamp
                            ' to compare with the server time.
                            Dim tmpdate As DateTime = Dates.DateTime.to_ShortDate(dumdate.ToString("yyyyMMdd")) & " " & Dates.DateTime.to_LongTime(adr(L)("ddstime").ToString)
                            ' A slot less than a truncated day from now must still lie ahead. With
                            ' the server at 10:15, a 09:00 slot gives 0 hours and -75 minutes and
                            ' is skipped; a 10:30 slot gives 0 hours and 15 minutes and is taken.
                            If DateDiff(DateInterval.Day, dateserver, tmpdate) = 0 Then
                                If DateDiff(DateInterval.Hour, dateserver, tmpdate) > 0 Then
                                    ''end loop
                                    resultdt.Rows.Add(dumdate.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(adr(L)("ddstime").ToString), dumdate.ToString("yyyyMMdd") & " " & adr(L)("ddstime").ToString)
                                    Exit For
                                ElseIf DateDiff(DateInterval.Minute, dateserver, tmpdate) > 0 Then
                                    resultdt.Rows.Add(dumdate.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(adr(L)("ddstime").ToString), dumdate.ToString("yyyyMMdd") & " " & adr(L)("ddstime").ToString)
                                    Exit For
                                End If
                            Else
                                ' Slots a whole day or more away are taken as they are; earlier
                                ' days and times have already failed, so this one is the nearest.
                                resultdt.Rows.Add(dumdate.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(adr(L)("ddstime").ToString), dumdate.ToString("yyyyMMdd") & " " & adr(L)("ddstime").ToString)
                                Exit For
                            End If
                        Next
                    End If
                    dumdate = dumdate.AddDays(1)
                End While
            Else
                ' An empty slot table yields one blank row, so callers can read Rows(0) and see an
                ' empty date.
                resultdt.Rows.Add("", "")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") + vbNewLine + ex.Message)
        End Try
        Return resultdt
    End Function

    ''40.3 Get Date List
    Public Function getdayList(ByVal dt As DataTable, ByVal ddlocationid As String) As DataTable
        TimeServer()
        Dim resultdt = New DataTable
        resultdt.Columns.Add("displaydate")
        resultdt.Columns.Add("valuesdate")

        ' dumdate runs from 1 to 31 days after the server time inclusive, because the loop
        ' continues while dumdate is not past dE.
        Dim dS As DateTime = dateserver.AddDays(1)
        Dim dE As DateTime = dateserver.AddDays(31)

        Dim dumdate As DateTime = dS
        Dim currdow As Integer = dE.DayOfWeek
        Try
            While DateDiff(DateInterval.Day, dE, dumdate) <= 0
                currdow = dumdate.DayOfWeek
                ' No sort order is given here, so slots within a day keep the table's order, and
                ' every match is listed.
                Dim adr() As DataRow = dt.Select("ddlocationid = " & ddlocationid & " and ddsdayofweek = " & currdow)
                For Each dr In adr
                    resultdt.Rows.Add(dumdate.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(dr("ddstime").ToString), dumdate.ToString("yyyyMMdd") & " " & dr("ddstime").ToString)
                Next
                dumdate = dumdate.AddDays(1)
            End While

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") + vbNewLine + ex.Message)
        End Try
        Return resultdt
    End Function
    Private Sub dgvSenddate_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSenddate.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then : Return : End If
        Dim ddlocationid As String = ""
        ddlocationid = dgvSenddate.CurrentRow.Cells("colddlocationid").Value.ToString

        Try
            Dim dgvColName As String = dgvSenddate.Columns(e.ColumnIndex).Name
            Select Case dgvColName

                ' Only the edit column reacts to a click.
                Case dgvSenddate.Columns("coledit").Name
                    ' Passes the full slot table; getdayList narrows it to this row's location.
                    Dim dtSp As DataTable = getdayList(dtlocationSvtime, ddlocationid)
                    Dim frm As New FrmDDSelectTimeSendList(dtSp)
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Replaces both the shown text and the value text, so saving uses the new
                        ' choice.
                        dgvSenddate.CurrentRow.Cells("colsenddate").Value = frm.svtimeDisplay
                        dgvSenddate.CurrentRow.Cells("coldateval").Value = frm.svtimeValue
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") + vbNewLine + ex.Message)
        End Try
    End Sub
    
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ''40.1.3.1 Save Data to Temp

        Try
            For Each itm As DataGridViewRow In dgvSenddate.Rows
                ' Rows with a blank send date, where no slot was found, are left out.
                If itm.Cells("colddlocationid").Value.ToString <> "" And itm.Cells("colsenddate").Value.ToString <> "" Then

                    Dim dr As DataRow = dtgroup.NewRow
                    dr("ddlocationid") = itm.Cells("colddlocationid").Value.ToString

                    ' The value is the yyyyMMdd date, a space, and then the stored slot time; the
                    ' first part becomes ddsenddate and the second ddsendtime.
                    Dim ddd() As String = Strings.Split(itm.Cells("coldateval").Value.ToString, " ")
                    dr("ddsenddate") = ddd(0)
                    dr("ddsendtime") = ddd(1)
                    dtgroup.Rows.Add(dr)

                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") + vbNewLine + ex.Message)
        End Try
        ' OK is set even after an error, so the caller receives whatever rows were added before
        ' the error.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub dgvSenddate_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSenddate.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then : Return : End If

        Try
            ' A double-click chooses only the current row and closes the form at once; a row
            ' without a send date leaves the form open.
            If dgvSenddate.CurrentRow.Cells("colddlocationid").Value.ToString <> "" And dgvSenddate.CurrentRow.Cells("colsenddate").Value.ToString <> "" Then
                Dim dr As DataRow = dtgroup.NewRow
                dr("ddlocationid") = dgvSenddate.CurrentRow.Cells("colddlocationid").Value.ToString

                Dim ddd() As String = Strings.Split(dgvSenddate.CurrentRow.Cells("coldateval").Value.ToString, " ")
                dr("ddsenddate") = ddd(0)
                dr("ddsendtime") = ddd(1)
                dtgroup.Rows.Add(dr)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") + vbNewLine + ex.Message)
        End Try

    End Sub

End Class
