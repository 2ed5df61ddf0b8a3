''' <summary>
''' Lets the user choose a delivery date and time for each location id in a group table passed in by
''' the caller, and optionally a responsible officer. Loaddata, run from Refresh, queries the weekly
''' service times of all locations once into dtlocationSvtime, and GetNextSVTime proposes the
''' earliest upcoming slot for each. Clicking a send-date cell offers every slot of the next 31 days
''' from getdayList through FrmDDSelectTimeSendList. Saving writes the chosen values into the form's
''' copy of the group table and the officer id into responseOfficer, which the caller reads after an
''' OK result.
''' </summary>
Public Class FrmDDSelectTimesSend
    Private Const FormID As Integer = 39
    Private strSQL As String
    ''' <summary>
    ''' Holds a copy of the caller's table, so SVTIMEVALUE written by btnSave reaches the caller
    ''' only through this field.
    ''' </summary>
    Public dtgroup As DataTable
    Public responseOfficer As String

    ''' <summary>
    ''' Filled from dtgroup in row order with duplicates kept, so a repeated id gets one grid row
    ''' each.
    ''' </summary>
    Dim locationLst As List(Of String)
    ''' <summary>
    ''' Reused by the cell click handler to build the 31-day list without querying again.
    ''' </summary>
    Dim dtlocationSvtime As DataTable


    Sub New(ByVal dtgroup As DataTable)

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.dtgroup = dtgroup.Copy
    End Sub

    ''' <summary>
    ''' Loading runs here, not in the constructor, so the grid stays empty until the caller
    ''' refreshes the form.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        ' refresh data
        Loaddata()
    End Sub
    Private Sub Loaddata()
        Try
            ' Clear grid
            dgvSenddate.Rows.Clear()

            dtlocationSvtime = New DataTable
            locationLst = New List(Of String)
            For Each dr As DataRow In dtgroup.Rows
                locationLst.Add(dr("ddlocationid").ToString)
            Next
            ' Embedded quotes are doubled, so an id O'K becomes 'O''K' in the IN list.
            Dim quotedLst As New List(Of String)
            For Each id As String In locationLst
                quotedLst.Add("'" & id.Replace("'", "''") & "'")
            Next
            Dim locationid As String = String.Join(",", quotedLst)
            ' Query data from database
            'ระบบต้องได้ข้อมูลออกมาด้วยรูปแบบคือ "ชื่อวันที่  เวลาเปิด"
            strSQL = "select l.ddlocationid , l.ddlocationname, t.ddsdayofweek,t.ddstime from "
            ' The left join keeps a location with no service times as one row with null day and
            ' time, so its name can still be shown while GetNextSVTime finds no slot for it.
            strSQL &= " lib_ddlocation l left join lib_ddservicedate t on l.ddlocationid = t.ddlocationid"
            strSQL &= " where l.ddlocationid in (" & locationid & ")"
            Dim exeExecute As New BelsaVik.Database.DbExecute
            dtlocationSvtime = exeExecute.GetRows(strSQL)
            If (Not exeExecute.GetError = "") Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & exeExecute.GetError)
                Exit Sub
            End If

            If dtlocationSvtime.Rows.Count = 0 Then
                MessageBox.Show("กรุณาตรวจสอบกฏการให้บริการที่เมนู Policy management > งานบริการยืมคืน > Document Delivery > แท็ป วัน-เวลาจัดส่ง ")
                Exit Sub
            End If

            For Each ddlocationid As String In locationLst
                Dim dt As DataTable = GetNextSVTime(dtlocationSvtime, ddlocationid)
                ' No slot within eight days gives an empty table; the blank row keeps Rows(0)
                ' valid and leaves the send-date cell empty.
                If dt.Rows.Count = 0 Then
                    dt.Rows.Add("", "")
                End If
                ' Show results in grid
                Dim displaytext As String = dt.Rows(0)("displaydate").ToString
                ' Columns are name, shown date, location id and the yyyyMMdd value; the name comes
                ' from the first query row for that id.
                dgvSenddate.Rows.Add(dtlocationSvtime.Select("ddlocationid = '" & ddlocationid & "'")(0)("ddlocationname").ToString(), displaytext, ddlocationid, dt.Rows(0)("valuesdate").ToString)
                If Trim(dt.Rows(0)("displaydate").ToString()) <> "" Then
                    Dim timeservice As DateTime = dt.Rows(0)("displaydate").ToString()
                    ' DateDiff counts boundaries crossed, so the cell turns red only when the slot
                    ' is today within the current clock hour, e.g. now 10:05 and slot 10:40.
                    If DateDiff(DateInterval.Day, dateserver, timeservice) = 0 Then
                        If DateDiff(DateInterval.Hour, dateserver, timeservice) = 0 Then
                            dgvSenddate.Rows(dgvSenddate.Rows.Count - 1).Cells("colsenddate").Style.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks day by day from the server's current moment over eight days and returns a one-row
    ''' table holding the first slot still ahead, or an empty table if none; each day's slots are
    ''' sorted by ddstime so the earliest acceptable one wins.
    ''' </summary>
    Public Function GetNextSVTime(ByVal dt As DataTable, ByVal ddlocationid As String) As DataTable
        Dim dt1 As New DataTable
        dt1.Columns.Add("displaydate")
        dt1.Columns.Add("valuesdate")
        Dim datenow As DateTime
        Dim datenow7d As DateTime

        TimeServer()
        datenow = dateserver
        datenow7d = dateserver.AddDays(8)
        Dim datestart As DateTime = datenow

        Try
            If dt.Rows.Count > 0 Then
                ' datestart keeps dateserver's time of day and steps by whole days, so it equals
                ' datenow7d after eight steps.
                While (Not datestart.Equals(datenow7d) And dt1.Rows.Count <= 0)
                    Dim day As Integer = CInt(datestart.DayOfWeek)
                    ' DayOfWeek numbers Sunday as 0, so ddsdayofweek must use the same 0 to 6
                    ' numbering to match.
                    Dim schedule As DataRow() = dt.Select("ddlocationid = " & ddlocationid & " and ddsdayofweek = " & day, "ddstime ASC")

                    If schedule.Count > 0 Then
                        For i As Integer = 0 To schedule.Length - 1
                            Dim finallyDate As DateTime = BelsaVik.Dates.DateTime.to_ShortDate(datestart.ToString("yyyyMMdd")) & " " & BelsaVik.Dates.DateTime.to_LongTime(schedule(i)("ddstime").ToString)
                            ' For today a slot counts only if it lies ahead in hours or minutes:
                            ' at 10:20, 09:00 and 10:20 are skipped but 10:45 is taken; the first
                            ' slot of any later day is taken.
                            If DateDiff(DateInterval.Day, dateserver, finallyDate) = 0 Then

                                If Not DateDiff(DateInterval.Hour, dateserver, finallyDate) > 0 Then
                                    If Not DateDiff(DateInterval.Minute, dateserver, finallyDate) > 0 Then
                                        Continue For
                                    Else
                                        ' Display text uses the UI culture's month names; the
                                        ' value appends ddstime as stored to yyyyMMdd.
                                        dt1.Rows.Add(datestart.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(schedule(i)("ddstime").ToString), datestart.ToString("yyyyMMdd") & " " & schedule(i)("ddstime").ToString)
                                        Exit While
                                    End If
                                Else
                                    dt1.Rows.Add(datestart.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(schedule(i)("ddstime").ToString), datestart.ToString("yyyyMMdd") & " " & schedule(i)("ddstime").ToString)
                                    Exit While
                                End If
                            Else
                                dt1.Rows.Add(datestart.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(schedule(i)("ddstime").ToString), datestart.ToString("yyyyMMdd") & " " & schedule(i)("ddstime").ToString)
                                Exit While
                            End If

                        Next
                    End If
                    datestart = datestart.AddDays(1)
                End While
            Else
                ' An empty schedule table gives a blank row rather than an empty result.
                dt1.Rows.Add("", "")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & ex.Message)
        End Try
        Return dt1
    End Function

    ''' <summary>
    ''' Lists every slot from tomorrow through the 31st day after today, in the order rows sit in
    ''' dt, with the same formats as GetNextSVTime; today's remaining slots are not offered.
    ''' </summary>
    Public Function getdayList(ByVal dt As DataTable, ByVal ddlocationid As String) As DataTable
        Dim dt1 As New DataTable
        dt1.Columns.Add("displaydate")
        dt1.Columns.Add("valuesdate")

        Dim datenow As DateTime
        Dim datenow30d As DateTime
        TimeServer()
        datenow = dateserver.AddDays(1)
        datenow30d = dateserver.AddDays(31)
        Dim day As Integer = CInt(datenow30d.DayOfWeek)

        Try
            ' The day difference stays at or below zero until datenow passes datenow30d's date,
            ' giving 31 days in all.
            While (DateDiff(DateInterval.Day, datenow30d, datenow) <= 0)

                day = CInt(datenow.DayOfWeek)
                Dim schedule As DataRow() = dt.Select("ddlocationid = " & ddlocationid & " and ddsdayofweek = " & day)

                For Each r As DataRow In schedule
                    dt1.Rows.Add(datenow.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("ddstime").ToString), datenow.ToString("yyyyMMdd") & " " & r("ddstime").ToString)
                Next
                datenow = datenow.AddDays(1)
            End While

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbNewLine & ex.Message)
        End Try
        Return dt1
    End Function

    Private Sub dgvSenddate_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSenddate.CellClick
        ' Header clicks report -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim ddlocationid As String = ""
        ddlocationid = dgvSenddate.CurrentRow.Cells("colddlocationid").Value.ToString
        Try
            Dim colName As String = dgvSenddate.Columns(e.ColumnIndex).Name
            Select Case colName
                Case dgvSenddate.Columns(colsenddate.Name).Name
                    Dim ddlrecord As DataTable
                    ddlrecord = getdayList(dtlocationSvtime, ddlocationid)
                    Dim FrmCodeGroupList As New FrmDDSelectTimeSendList(ddlrecord)
                    ' Cancel leaves both the shown date and the stored value unchanged.
                    If FrmCodeGroupList.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dgvSenddate.CurrentRow.Cells("colsenddate").Value = FrmCodeGroupList.svtimeDisplay
                        dgvSenddate.CurrentRow.Cells("coldateval").Value = FrmCodeGroupList.svtimeValue
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            For Each row As DataGridViewRow In dgvSenddate.Rows
                ' Blank rows leave SVTIMEVALUE as it was; every dtgroup row with a matching id
                ' gets the value, duplicates included.
                If row.Cells("colsenddate").Value.ToString <> "" Then
                    For Each r As DataRow In dtgroup.Rows
                        If r("ddlocationid").ToString = row.Cells("colddlocationid").Value.ToString Then
                            r("SVTIMEVALUE") = row.Cells("coldateval").Value.ToString
                        End If
                    Next
                End If
            Next
            ' The officer id sits in Tag, set by the search button; with empty text
            ' responseOfficer keeps its previous value.
            If txtresponseofficer.Text <> "" Then
                responseOfficer = txtresponseofficer.Tag.ToString
            End If
            ' This line is inside the Try, so the dialog returns OK only when no error was shown.
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub btnSearchRespOfficer_Click(sender As Object, e As EventArgs) Handles btnSearchRespOfficer.Click
        Dim strOfficer As String
        strOfficer = LoadSearchOfficer()
        ' An empty result keeps the previous choice in the text box and Tag.
        If strOfficer <> "" Then
            txtresponseofficer.Text = getName(strOfficer)
            txtresponseofficer.Tag = strOfficer
        End If
    End Sub
End Class
