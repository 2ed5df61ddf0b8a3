' Modal dialog for picking a document-delivery location and one of its upcoming delivery slots.
' Loaddata reads the location's weekly schedule, GetNextSVTime turns it into dated slots starting
' from the server time plus an optional hour offset, and the grid lists them. Save or a
' double-click splits the chosen slot into ddsenddate and ddsendtime and closes with OK, so
' callers read those public fields after ShowDialog. The checkbox drops the offset, and its state
' is kept in the user's VB settings.
Imports System.ComponentModel
Imports BelsaVik
Public Class FrmDDSelectTimesSendAdd
    ''' <summary>
    ''' Second part of the error codes shown as 03.39.x.y, where x names the method and y the
    ''' failure point.
    ''' </summary>
    Private Const FormID As Integer = 39
    Dim strSQL As String
    Public dtgroup As DataTable

    ''' <summary>
    ''' Set when a slot is chosen: ddsenddate holds yyyyMMdd and ddsendtime holds HHmmss.
    ''' </summary>
    Public ddlocationid, ddlocationname, ddsenddate, ddsendtime As String
    Dim dtlocationSvtime As DataTable

    Public Sub New(Optional ddlocationid As String = "")
        InitializeComponent()
        Me.ddlocationid = ddlocationid
        Dim strtimeelapsed = Parameters.getParam("ddtimeelapsed")
        ' An empty parameter counts as 0 and hides the checkbox, since then there is no offset to
        ' turn off.
        chkallsvtime.Visible = If(strtimeelapsed.Trim = "", 0, CInt(strtimeelapsed)) > 0
        chkallsvtime.Checked = CBool(GetSetting("belsavik3_0", "cirsetting", "ddallsvtime", "False"))
        ' The handler is attached only after the saved state is applied, so that first assignment
        ' neither rewrites the setting nor triggers a load.
        AddHandler chkallsvtime.CheckStateChanged, AddressOf chkallsvtime_CheckStateChanged
    End Sub
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        If ddlocationid <> "" Then
            Call Loaddata()
        End If
    End Sub
    Private Sub Loaddata()
        Try
            dgvSenddate.Rows.Clear()
            dtlocationSvtime = New DataTable
            strSQL = "select l.ddlocationid , l.ddlocationname, t.ddsdayofweek,t.ddstime from "
            ' The left join keeps a known location even when it has no schedule rows, so an empty
            ' result means the id was not found; a location without a schedule gives null weekday
            ' rows that GetNextSVTime never matches.
            strSQL &= " lib_ddlocation l left join lib_ddservicedate t on l.ddlocationid = t.ddlocationid"
            strSQL &= " where l.ddlocationid = :ddlocationid"
            Dim dbExec As New Database.DbExecute
            dtlocationSvtime = dbExec.GetRows(strSQL, New Database.SQLParam() {(New Database.SQLParam(":ddlocationid", ddlocationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))})
            If dbExec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & dbExec.GetError)
                Return
            End If
            If dtlocationSvtime.Rows.Count = 0 Then
                MessageBox.Show("กรุณาตรวจสอบกฏการให้บริการที่เมนู Policy management > งานบริการยืมคืน > Document Delivery > แท็ป วัน-เวลาจัดส่ง ")
                Return
            End If
            ddlocationname = dtlocationSvtime.Select("ddlocationid = '" & ddlocationid & "'")(0)("ddlocationname").ToString
            txtddlocation.Text = ddlocationname
            ' Asks for 10 rounds; GetNextSVTime stops only after exceeding the count, so a
            ' location with a schedule gets at least 11 slots.
            Dim dtdate = Me.GetNextSVTime(dtlocationSvtime, ddlocationid, 10)

            For k = 0 To dtdate.Rows.Count - 1
                dgvSenddate.Rows.Add({dtdate.Rows(k)("displaydate").ToString, dtdate.Rows(k)("valuesdate").ToString})
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & vbCrLf & ex.Message)
        End Try
    End Sub
    Public Function GetNextSVTime(dt As DataTable, ddlocationid As String, Optional countRound As Integer = 1) As DataTable
        Call CirUtil.TimeServer()
        Dim dtfill As New DataTable
        dtfill.Columns.Add("displaydate")
        dtfill.Columns.Add("valuesdate")
        Dim strtimeelapsed = If(chkallsvtime.Checked, "0", Parameters.getParam("ddtimeelapsed"))
        ' The offset only picks the first day scanned, while slots are still compared with
        ' dateserver: with server time 08:00 and a 2-hour offset, a 09:00 slot that day is still
        ' listed.
        Dim today = dateserver.AddHours(If(strtimeelapsed.Trim = "", 0, CInt(strtimeelapsed)))
        Try
            If dt.Rows.Count <= 0 Then
                dtfill.Rows.Add({"", ""})
            Else
                Dim dayCount As Integer = 0
                ' The count is checked only between days, so a day with several slots can push
                ' past countRound.
                Do While Not dtfill.Rows.Count > countRound
                    ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, the values
                    ' ddsdayofweek is matched against.
                    Dim wday As Integer = today.DayOfWeek
                    Dim dr() = dt.Select("ddlocationid = " & ddlocationid & " and ddsdayofweek = " & wday, "ddstime ASC")
                    For Each row As DataRow In dr
                        Dim nextDate As Date = Date.ParseExact(today.ToString("yyyyMMdd", System.Threading.Thread.CurrentThread.CurrentCulture) & " " & row("ddstime").ToString, "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture)
                        ' DateDiff truncates to whole units, and the day and hour tests can pass
                        ' only when the minute test does, so a slot is kept when it is at least a
                        ' full minute after dateserver: at 10:00:00, a 10:00:30 slot is skipped
                        ' and a 10:01:00 slot is kept.
                        If Not (DateDiff(DateInterval.Day, dateserver, nextDate) <= 0 AndAlso DateDiff(DateInterval.Hour, dateserver, nextDate) <= 0) OrElse DateDiff(DateInterval.Minute, dateserver, nextDate) > 0 Then
                            ' The second column keeps the yyyyMMdd HHmmss form that the save and
                            ' double-click handlers split on the space.
                            dtfill.Rows.Add(nextDate.ToString("dd MMM yyyy HH:mm:ss", System.Threading.Thread.CurrentThread.CurrentUICulture), nextDate.ToString("yyyyMMdd HHmmss", System.Threading.Thread.CurrentThread.CurrentCulture))
                        Else
                            Continue For
                        End If
                    Next
                    today = today.AddDays(1)
                    dayCount += 1
                    ' After two weeks with no slot the scan ends, so a location without a usable
                    ' schedule returns an empty table.
                    If dayCount >= 14 AndAlso dtfill.Rows.Count = 0 Then
                        Exit Do
                    End If
                Loop
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbCrLf & ex.Message)
        End Try
        Return dtfill
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If dgvSenddate.RowCount = 0 Then
                MessageBox.Show("กรุณาเลือกสาขา/รอบการจัดส่ง")
                Return
            End If

            ' A missing current row or a value with no space raises an error, which is reported
            ' below and the dialog stays open.
            Dim tmpdate As String() = dgvSenddate.CurrentRow.Cells("coldateval").Value.ToString.Split(" ")
            ddsenddate = tmpdate(0)
            ddsendtime = tmpdate(1)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim frmlocation As New FrmCirDDLocation
        If frmlocation.ShowDialog = Windows.Forms.DialogResult.OK Then
            ddlocationid = frmlocation.ddlocationid
            txtddlocation.Tag = ddlocationid
            txtddlocation.Text = frmlocation.ddlocationname
            ddlocationname = frmlocation.ddlocationname
            Call Loaddata()
        End If
    End Sub

    Private Sub dgvSenddate_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSenddate.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Try
            Dim tmpdate As String() = dgvSenddate.CurrentRow.Cells("coldateval").Value.ToString.Split(" ")
            ddsenddate = tmpdate(0)
            ddsendtime = tmpdate(1)
        Catch ex As Exception
        End Try
        ' If the split failed, ddsenddate and ddsendtime keep their earlier values.
        If ddlocationid <> "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub chkallsvtime_CheckStateChanged(sender As Object, e As EventArgs)
        ' Written under the same keys the constructor reads, so the choice carries over to the
        ' next time the dialog opens.
        SaveSetting("belsavik3_0", "cirsetting", "ddallsvtime", chkallsvtime.Checked.ToString)
        If ddlocationid <> "" Then
            Call Loaddata()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmDDSelectTimesSendAdd_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

    End Sub
End Class
