' Shows which officers are logged on now and which logins have ended, each filterable by location.
' A location list loaded once at construction feeds two combo boxes. The top one drives a
' timer-polled background worker that queries open sessions and fills dgvOnline when it completes.
' The second one, with two date pickers added to ToolStrip2, runs a history query on the UI thread
' that fills dgvHistory directly. Both queries read location "0" as "no filter", which matches the
' extra first row added to the location table.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmUser
    Inherits _inheritForm
    Const formID As Integer = 4
    Dim dtpFromDate As DateTimePicker
    Dim dtptoDate As DateTimePicker
    Dim dtlocation As DataTable
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadLocation()

        ' History range defaults to the 30 days ending today, with no time part on either end.
        dtpFromDate = New DateTimePicker
        dtpFromDate.Value = Now.Date.AddDays(-30)
        dtptoDate = New DateTimePicker
        dtptoDate.Value = Now.Date

        ToolStrip2.Items.Add(New System.Windows.Forms.ToolStripLabel("ช่วงเวลา"))
        ToolStrip2.Items.Add(New System.Windows.Forms.ToolStripControlHost(dtpFromDate))
        ToolStrip2.Items.Add(New System.Windows.Forms.ToolStripLabel("ถึง"))
        ToolStrip2.Items.Add(New System.Windows.Forms.ToolStripControlHost(dtptoDate))

        Dim bt As New ToolStripButton
        bt.DisplayStyle = ToolStripItemDisplayStyle.Image
        bt.Image = My.Resources.Search24
        ToolStrip2.Items.Add(bt)

        ' The search button and the second combo both rerun the history query with the current
        ' picker values.
        AddHandler bt.Click, AddressOf tsbSearch_Click

    End Sub
    ''' <summary>
    ''' Overridden so a refresh polls the online list at once instead of waiting for the next timer
    ''' tick.
    ''' </summary>
    Public Overrides Sub Refresh()
        Timer1_Tick(Nothing, New EventArgs)
    End Sub
    Private Sub loadLocation()
        Dim db As New DbExecute
        Dim sql As String = ""

        sql = "select locationinitial||' - '||locationnamethai locationname, locationid from lib_location where locationid <> 99 order by locationinitial "
        dtlocation = db.GetRows(sql)
        ' On failure, an empty table with the same two columns stands in, so the "all" row can
        ' still be inserted and both combos still bind.
        If dtlocation Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") + vbNewLine + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            dtlocation = New DataTable
            dtlocation.Columns.Add("locationname")
            dtlocation.Columns.Add("locationid")
        End If
        ' Index 0 gets locationid 0, which the two query functions treat as every location.
        Dim dr As DataRow = dtlocation.NewRow
        dr("locationname") = getMessage("ทั้งหมด")
        dr("locationid") = 0
        dtlocation.Rows.InsertAt(dr, 0)

        ' The copy gives locationcm its own table, so the two combos keep separate binding
        ' positions and choosing in one does not move the other.
        Dim dtl As DataTable = dtlocation.Copy
        tscLocation.ComboBox.DisplayMember = "locationname"
        tscLocation.ComboBox.ValueMember = "locationid"
        tscLocation.ComboBox.DataSource = dtlocation

        ' Called explicitly so the online grid loads and Timer1 starts as soon as the form is
        ' built.
        tscLocation_SelectedIndexChanged(Nothing, EventArgs.Empty)

        locationcm.ComboBox.DisplayMember = "locationname"
        locationcm.ComboBox.ValueMember = "locationid"
        locationcm.ComboBox.DataSource = dtl
        ' The handler is attached after binding, so binding dtl does not run a history query
        ' during construction.
        AddHandler locationcm.SelectedIndexChanged, AddressOf tsclocation2_SelectedIndexChanged
    End Sub
    Private Function getUserOnline(ByVal location As String) As DataTable
        Dim db As New DbExecute
        Dim sql As String = ""

        sql = "select b.username, a.ipaddress, a.logindate, a.logintime, c.computername, d.locationinitial, d.locationnamethai "
        sql += "from lib_useronline a, lib_ptofficer b, lib_client c, lib_location d "
        sql += "where a.officerid = b.officerid and a.clientid=c.clientid and c.locationid=d.locationid and a.logoffdate Is null "
        ' The :Location parameter is passed only when this clause is added, so both If blocks must
        ' test the same condition.
        If location <> "0" Then
            sql += "and c.locationid=:Location "
        End If
        sql += "order by a.logindate desc, a.logintime desc"

        Dim dt As DataTable
        If location = "0" Then
            dt = db.GetRows(sql)
        Else
            dt = db.GetRows(sql, New SQLParam(":Location", location, OracleDbType.Varchar2, 100))
        End If


        If dt Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 2, "1") + vbNewLine + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If

        Return dt
    End Function
    Private Function getUserLoginHistory(ByVal location As String, ByVal startdate As String, ByVal enddate As String) As DataTable
        Dim db As New DbExecute
        Dim sql As String = ""

        sql = "select b.username, a.ipaddress, a.logindate, a.logintime, c.computername, d.locationinitial, d.locationnamethai "
        sql += "from lib_useronline a, lib_ptofficer b, lib_client c, lib_location d "
        ' Only sessions with a logoff date count as history; the online query takes the null ones.
        sql += "where a.officerid = b.officerid and a.clientid=c.clientid and c.locationid=d.locationid and a.logoffdate Is not null "
        If location <> "0" Then
            sql += " and c.locationid=:Location "
        End If
        ' Callers pass yyyyMMdd strings, and BETWEEN includes both end dates.
        sql += " and a.logindate between :startdate and :enddate "
        sql += "order by a.logindate desc, a.logintime desc"

        Dim dt As DataTable
        If location = "0" Then
            dt = db.GetRows(sql, New SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100), New SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100))
        Else
            dt = db.GetRows(sql, New SQLParam(":Location", location, OracleDbType.Varchar2, 100), New SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100), New SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100))
        End If


        If dt Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 3, "1") + vbNewLine + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If

        'แสดงผล
        dgvHistory.Rows.Clear()

        ' Above 3000 rows the user may cancel; answering Yes returns Nothing with the grid already
        ' cleared.
        If dt.Rows.Count > 3000 Then
            If MessageBox.Show("การแสดงผลในส่วนนี้จะใช้เวลานาน ต้องการยกเลิกการแสดงผลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Return Nothing
            End If
        End If
        Try
            Cursor = Cursors.WaitCursor
            For Each dr As DataRow In dt.Rows
                ' Date and time columns are merged into one cell, and location becomes "initial -
                ' name", the same layout as the online grid.
                dgvHistory.Rows.Add(dr("username").ToString, dr("ipaddress").ToString, dr("computername").ToString, Dates.DateTime.to_ShortDate(dr("logindate").ToString) + " " + Dates.DateTime.to_LongTime(dr("logintime").ToString), dr("locationinitial").ToString + " - " + dr("locationnamethai").ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
        Return dt
    End Function
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs)
        ' Dates are sent as yyyyMMdd to match the string comparison in the history query.
        getUserLoginHistory(locationcm.ComboBox.SelectedValue.ToString, dtpFromDate.Value.ToString("yyyyMMdd"), dtptoDate.Value.ToString("yyyyMMdd"))
    End Sub
    Private Sub tscLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscLocation.SelectedIndexChanged
        Timer1_Tick(Nothing, New EventArgs)
        Timer1.Start()
    End Sub
    Private Sub tsclocation2_SelectedIndexChanged(sender As Object, e As EventArgs)
        getUserLoginHistory(locationcm.ComboBox.SelectedValue.ToString, dtpFromDate.Value.ToString("yyyyMMdd"), dtptoDate.Value.ToString("yyyyMMdd"))
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A tick is skipped while the previous query is still running, so slow queries never
        ' overlap.
        If bgwServer.IsBusy = False Then
            ' The selected value is passed as the argument so the worker thread reads no control
            ' itself.
            bgwServer.RunWorkerAsync(tscLocation.ComboBox.SelectedValue)
        End If
    End Sub
    Private Sub bgwServer_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwServer.DoWork
        ' Runs on the worker thread; the table goes to RunWorkerCompleted through e.Result.
        e.Result = getUserOnline(e.Argument.ToString)
    End Sub
    Private Sub bgwServer_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwServer.RunWorkerCompleted
        ' The form may have closed while the query ran.
        If IsDisposed Then Return

        ' A Nothing result, from a failed query, leaves the previous rows on screen.
        If Not e.Result Is Nothing Then
            Dim dt As DataTable = e.Result
            dgvOnline.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                dgvOnline.Rows.Add(dr("username").ToString, dr("ipaddress").ToString, dr("computername").ToString, Dates.DateTime.to_ShortDate(dr("logindate").ToString) + " " + Dates.DateTime.to_LongTime(dr("logintime").ToString), dr("locationinitial").ToString + " - " + dr("locationnamethai").ToString)
            Next
        End If
    End Sub
End Class
