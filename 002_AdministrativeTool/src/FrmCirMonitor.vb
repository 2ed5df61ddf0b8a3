' Polls a circulation web service and shows per-window counts in three grids: by location, by zone
' within a chosen location, and by client within a chosen location and zone. Each grid has its own
' BackgroundWorker, which queries the service off the UI thread and returns a pair of the window
' end time and a sorted table. Its completed handler binds the table, then a one-shot timer or a
' direct call starts the next run, so each grid keeps polling on its own once started. In test
' mode, windows are replayed from a fixed start time, advancing one interval per round. Rows whose
' total reaches a configured threshold are drawn red.
Imports BelsaVik

Public NotInheritable Class FrmCirMonitor
    Inherits _inheritForm

    Private Const formID As Integer = 13
    ''' <summary>
    ''' Used from worker threads and the UI thread; its Url is set in the constructor before any
    ''' call is made.
    ''' </summary>
    Private WithEvents vtcservice As New NORVILORService.NORVILORService

    ''' <summary>
    ''' Window length and polling period in seconds: DateAdd uses it as seconds, and it is
    ''' multiplied by 1000 for the timer's milliseconds.
    ''' </summary>
    Private interval As Integer = 10
    ''' <summary>
    ''' Row thresholds for the three grids; a row whose total is greater than or equal to its
    ''' threshold is drawn red.
    ''' </summary>
    Private maxlocrec As Integer = 1
    Private maxzonerec As Integer = 1
    Private maxvtcrec As Integer = 1

    ''' <summary>
    ''' Zone list sorted by name, with a -1 row for "all" at index 0; it feeds the client tab's zone
    ''' combo box.
    ''' </summary>
    Private dtZone As DataTable = Nothing
    Private dtLocRec As DataTable = Nothing
    Private dtZoneRec As DataTable = Nothing
    Private dtClientRec As DataTable = Nothing

    ''' <summary>
    ''' Set the first time tabs 1 and 2 are selected, so each of those pollers is started only once;
    ''' after that it reschedules itself.
    ''' </summary>
    Private selecttab2 As Boolean = False
    Private selecttab3 As Boolean = False
    ''' <summary>
    ''' Test-mode replay state: the start time and the number of windows already fetched for each
    ''' poller.
    ''' </summary>
    Private startloc As Date = Now
    Private roundloc As Integer = 0
    Private startzone As Date = Now
    Private roundzone As Integer = 0
    Private startclient As Date = Now
    Private roundclient As Integer = 0
    
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        interval = Parameters.getParam("FrequencyCalCir")
        ' The parameter values are assigned to Integer fields, so they are converted to whole
        ' numbers here.
        maxlocrec = Parameters.getParam("MaxLocCirAlert")
        maxzonerec = Parameters.getParam("MaxZoneCirAlert")
        maxvtcrec = Parameters.getParam("MaxVcCirAlert")

        ' Binds the designer columns to the column names returned by the service tables.
        ColLocName.DataPropertyName = "locationnamethai"
        ColLocTotal.DataPropertyName = "total"

        ColZoneLoc.DataPropertyName = "locationnamethai"
        ColZoneName.DataPropertyName = "vtczonename"
        ColZoneTotal.DataPropertyName = "total"

        ColClientLoc.DataPropertyName = "locationnamethai"
        ColClientZone.DataPropertyName = "vtczonename"
        ColClientName.DataPropertyName = "registname"
        ColClientTotal.DataPropertyName = "total"

        ' The service endpoint comes from configuration, so every later call goes to this URL.
        Dim surl As String = Parameters.getParam("CirMonitorService")
        vtcservice.Url = surl
    End Sub

    ''' <summary>
    ''' Fills the lookup combo boxes before starting the location poller, because the zone and
    ''' client pollers read their ids from those combo boxes.
    ''' </summary>
    Private Sub FrmCirMonitor_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Return ds(VtcZoneName), ds(VtcZoneId), db(LocationName), db(LocationID)
        Dim ds As DataSet = vtcservice.getZoneClient("-1")
        If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) Then
            ' CopyToDataTable cannot build a table from zero rows, so an empty result is cloned
            ' instead; this keeps the columns and lets the -1 row still be inserted.
            dtZone = If(ds.Tables(0).Rows.Count = 0, ds.Tables(0).Clone(), (From o As DataRow In ds.Tables(0) Order By (o("vtczonename").ToString.ToLower)).CopyToDataTable())
            ' The -1 row gets locationid -1 so the client-tab filter, which keeps rows with
            ' locationid "-1", always includes it.
            Dim row As DataRow = dtZone.NewRow
            row("vtczoneid") = "-1"
            row("vtczonename") = "ทั้งหมด"
            row("locationid") = "-1"
            dtZone.Rows.InsertAt(row, 0)
        End If

        'Return Code(locationcode), Name(multilingual), ID(LocationID)
        ds = vtcservice.getLocationClient()
        If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) Then
            'Load Location zone
            Dim dtZoneLoc As DataTable = If(ds.Tables(0).Rows.Count = 0, ds.Tables(0).Clone(), (From o As DataRow In ds.Tables(0) Order By (o("locationnamethai").ToString.ToLower)).CopyToDataTable())
            ' Adds the -1 "all locations" row at index 0; the client tab treats index 0 as meaning
            ' all locations.
            Dim row As DataRow = dtZoneLoc.NewRow
            row("locationid") = "-1"
            row("locationnamethai") = "ทั้งหมด"
            dtZoneLoc.Rows.InsertAt(row, 0)

            tscZoneLoc.ComboBox.DisplayMember = "locationnamethai"
            tscZoneLoc.ComboBox.ValueMember = "locationid"
            ' Each combo box gets its own copy, so the two combo boxes keep separate current
            ' positions instead of sharing one through the form's binding context.
            tscZoneLoc.ComboBox.DataSource = dtZoneLoc.Copy

            'Load Location client
            tscClientLoc.ComboBox.DisplayMember = "locationnamethai"
            tscClientLoc.ComboBox.ValueMember = "locationid"
            tscClientLoc.ComboBox.DataSource = dtZoneLoc.Copy
        End If

        ' Test mode makes all three pollers replay from the same configured time, each with its
        ' own round counter starting at 0.
        If My.Settings.CirMonitorTest Then
            ' The th-TH culture's default calendar is the Thai Buddhist one, so the year in the
            ' setting is read in that era.
            startloc = Date.ParseExact(My.Settings.CirMonitorTime, "yyyyMMdd HHmmss", New Globalization.CultureInfo("th-TH"))
            roundloc = 0
            startzone = startloc
            roundzone = roundloc
            startclient = startloc
            roundclient = roundloc
        End If

        'Calculate Circulation number
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub FrmCirMonitor_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Zone and client polling start only when their tab is first opened, using whatever is
    ''' selected in that tab's combo boxes at that moment.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        Select Case TabControl2.SelectedIndex
            Case 1
                If Not selecttab2 Then
                    selecttab2 = True
                    Dim rowView As DataRowView = tscZoneLoc.SelectedItem
                    Dim locid As String = rowView("locationid").ToString
                    BackgroundWorker2.RunWorkerAsync(locid)
                End If
            Case 2
                If Not selecttab3 Then
                    selecttab3 = True
                    Dim rowViewloc As DataRowView = tscClientLoc.SelectedItem
                    Dim rowViewzone As DataRowView = tscClientZone.SelectedItem
                    Dim locid As String = rowViewloc("locationid").ToString
                    Dim zoneid As String = rowViewzone("vtczoneid").ToString
                    ' The location id and the zone id are passed together as one string array and
                    ' unpacked by index in BackgroundWorker3_DoWork.
                    BackgroundWorker3.RunWorkerAsync(New String() {locid, zoneid})
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs on a worker thread; the result key is the window end time, which the completed handler
    ''' uses to time the next run.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim t2 As Date = Now
        If My.Settings.CirMonitorTest Then
            ' With interval 10, rounds 0, 1 and 2 end at start, start+10s and start+20s, so
            ' consecutive replayed windows never overlap.
            t2 = DateAdd(DateInterval.Second, (interval * roundloc), startloc)
            roundloc += 1
        End If
        ' The window starts interval-1 seconds before t2; with interval 10 and t2 at 12:00:10, the
        ' service gets 12:00:01 and 12:00:10.
        Dim t1 As Date = DateAdd(DateInterval.Second, 1 - interval, t2)
        Dim ds As DataSet = vtcservice.getCirOnLibrary(t1.ToString("yyyyMMdd HHmmss"), t2.ToString("yyyyMMdd HHmmss"))
        If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) AndAlso (ds.Tables(0).Rows.Count > 0) Then
            ' The sort column is the DataPropertyName last saved from a header click, or the
            ' location name if none is saved; values are compared as lowercase text whatever the
            ' column holds.
            Dim sortcolumn As String = If(My.Settings.LocSort = "", "locationnamethai", My.Settings.LocSort)
            Dim result As New KeyValuePair(Of Date, DataTable)(t2, (From row As DataRow In ds.Tables(0) Order By (row(sortcolumn).ToString.ToLower)).CopyToDataTable)
            e.Result = result
        Else
            ' An empty or missing result still carries t2, so the completed handler can clear the
            ' grid and keep the schedule.
            e.Result = New KeyValuePair(Of Date, DataTable)(t2, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after each fetch and both shows the data and decides when the next
    ''' fetch starts.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        
        ' Once the form is closed the handler neither binds nor reschedules, which ends the
        ' polling chain.
        If IsDisposed Then Return

        ' On a worker exception, the key is set to Now and the table to Nothing, so the grid
        ' empties and the next run waits about one full interval.
        Dim result As KeyValuePair(Of Date, DataTable) = If(e.Error Is Nothing, CType(e.Result, KeyValuePair(Of Date, DataTable)), New KeyValuePair(Of Date, DataTable)(Now, Nothing))
        BindingSource1.DataSource = result.Value
        ' Mono's grid reads a binding source's new list only when it is bound again.
        dgvLoc.DataSource = Nothing : dgvLoc.DataSource = BindingSource1

        ' Seconds elapsed since the window end; if t2 was 12:00:10 and it is now 12:00:13, second
        ' is 3 and the next run is due in 7 seconds.
        Dim second As Integer = DateDiff(DateInterval.Second, result.Key, Now)
        If My.Settings.CirMonitorTest Then
            ' In test mode the delay is fixed at interval minus 3 seconds, because replayed window
            ' times have no relation to the clock.
            second = 3
        End If

        If second < interval Then
            ' A System.Windows.Forms timer, so Tick fires on the UI thread; the worker is never
            ' restarted while it is still busy, because a new run is only started from this
            ' handler.
            Dim timer As New Timer With {.Interval = (interval - second) * 1000}
            AddHandler timer.Tick, Sub()
                                       ' Disabling the timer first makes it fire only once; it is
                                       ' disposed after the next run is started.
                                       timer.Enabled = False
                                       BackgroundWorker1.RunWorkerAsync()
                                       timer.Dispose()
                                   End Sub
            timer.Enabled = True
        Else
            ' When the fetch took an interval or longer, the next window is requested at once,
            ' without waiting.
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub


    ''' <summary>
    ''' Rows are recolored after every rebind because each rebind creates new rows; with a threshold
    ''' of 5, a total of 5 is red and 4 is black.
    ''' </summary>
    Private Sub dgvLoc_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvLoc.DataBindingComplete
        For Each row As DataGridViewRow In dgvLoc.Rows
            If CType(row.Cells(ColLocTotal.Name).Value, Integer) >= maxlocrec Then
                row.DefaultCellStyle.ForeColor = Color.Red
            Else
                row.DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub

    ''' <summary>
    ''' The saved column is used for sorting from the next fetch onward, and the setting persists
    ''' across sessions.
    ''' </summary>
    Private Sub dgvLoc_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvLoc.ColumnHeaderMouseClick
        My.Settings.LocSort = dgvLoc.Columns(e.ColumnIndex).DataPropertyName
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Empties the zone grid right away; the next tick reads the new location from the combo box
    ''' when it fires.
    ''' </summary>
    Private Sub tscZoneLoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscZoneLoc.SelectedIndexChanged
        ' When Location Change
        'Clear Old Zone Circ value
        BindingSource2.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Same windowing as BackgroundWorker1_DoWork, using the zone round counter and the location id
    ''' passed as the argument.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Dim t2 As Date = Now
        If My.Settings.CirMonitorTest Then
            t2 = DateAdd(DateInterval.Second, (interval * roundzone), startzone)
            roundzone += 1
        End If
        Dim t1 As Date = DateAdd(DateInterval.Second, 1 - interval, t2)
        ' With no location id, no service call is made and an empty result is returned.
        If e.Argument IsNot Nothing Then
            Dim ds As DataSet = vtcservice.getCirOnLocation(e.Argument, t1.ToString("yyyyMMdd HHmmss"), t2.ToString("yyyyMMdd HHmmss"))
            If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) AndAlso (ds.Tables(0).Rows.Count > 0) Then
                Dim sortcolumn As String = If(My.Settings.ZoneSort = "", "vtczonename", My.Settings.ZoneSort)
                Dim result As New KeyValuePair(Of Date, DataTable)(t2, (From row As DataRow In ds.Tables(0) Order By (row(sortcolumn).ToString.ToLower)).CopyToDataTable)
                e.Result = result
            Else
                e.Result = New KeyValuePair(Of Date, DataTable)(t2, Nothing)
            End If
        Else
            e.Result = New KeyValuePair(Of Date, DataTable)(t2, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the location poller, every reschedule re-reads the selected location, so a combo box
    ''' change takes effect on the next run.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        
        If IsDisposed Then Return

        Dim result As KeyValuePair(Of Date, DataTable) = If(e.Error Is Nothing, CType(e.Result, KeyValuePair(Of Date, DataTable)), New KeyValuePair(Of Date, DataTable)(Now, Nothing))
        BindingSource2.DataSource = result.Value
        ' Mono's grid reads a binding source's new list only when it is bound again.
        dgvZone.DataSource = Nothing : dgvZone.DataSource = BindingSource2

        Dim second As Integer = DateDiff(DateInterval.Second, result.Key, Now)
        If My.Settings.CirMonitorTest Then
            second = 3
        End If

        If second < interval Then
            Try
                ' The timer's handler captures the timer, so it can stop and dispose it after
                ' restarting the worker.
                Dim timer As New Timer With {.Interval = (interval - second) * 1000}
                AddHandler timer.Tick, Sub()
                                           timer.Enabled = False
                                           Dim rowView As DataRowView = tscZoneLoc.SelectedItem
                                           Dim locid As String = rowView("locationid").ToString
                                           BackgroundWorker2.RunWorkerAsync(locid)
                                           timer.Dispose()
                                       End Sub
                timer.Enabled = True
            Catch rex As NullReferenceException

            Catch ex As Exception

            End Try
        Else
            ' When the fetch took an interval or longer, the next run uses the current selection
            ' at once.
            Dim rowView As DataRowView = tscZoneLoc.SelectedItem
            Dim locid As String = rowView("locationid").ToString
            BackgroundWorker2.RunWorkerAsync(locid)
        End If
    End Sub


    ''' <summary>
    ''' Applies the zone threshold the same way dgvLoc_DataBindingComplete applies the location
    ''' threshold.
    ''' </summary>
    Private Sub dgvZone_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvZone.DataBindingComplete
        For Each row As DataGridViewRow In dgvZone.Rows
            If CType(row.Cells(ColZoneTotal.Name).Value, Integer) >= maxzonerec Then
                row.DefaultCellStyle.ForeColor = Color.Red
            Else
                row.DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the zone sort column, which BackgroundWorker2_DoWork reads on its next run.
    ''' </summary>
    Private Sub dgvZone_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvZone.ColumnHeaderMouseClick
        My.Settings.ZoneSort = dgvZone.Columns(e.ColumnIndex).DataPropertyName
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Rebuilds the zone choices whenever the client location changes; the -1 rows stay in every
    ''' list, so the filtered sequence is never empty for CopyToDataTable.
    ''' </summary>
    Private Sub tscClientLoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscClientLoc.SelectedIndexChanged
        ' When Location Change
        'Clear Old Client Circ value
        tscClientZone.ComboBox.DisplayMember = "vtczonename"
        tscClientZone.ComboBox.ValueMember = "vtczoneid"
        
        ' Index 0 is the -1 "all" location, so only the -1 zone rows are offered; otherwise the
        ' list holds the chosen location's zones plus the -1 rows.
        If tscClientLoc.SelectedIndex = 0 Then
            'Load Zone client
            tscClientZone.ComboBox.DataSource = (From o As DataRow In dtZone Where o("locationid").ToString = "-1").CopyToDataTable
        Else
            ' Load zone by choose location except 
            tscClientZone.ComboBox.DataSource = (From o As DataRow In dtZone Where o("locationid").ToString = tscClientLoc.ComboBox.SelectedValue.ToString OrElse o("locationid").ToString = "-1").CopyToDataTable
        End If
    End Sub
    ''' <summary>
    ''' Empties the client grid; the next scheduled run picks up the new zone from the combo box.
    ''' </summary>
    Private Sub tscClientZone_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscClientZone.SelectedIndexChanged
        'Clear Old Client Circ value
        BindingSource3.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Same windowing as the other pollers, using the client round counter and a location and zone
    ''' id pair.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim t2 As Date = Now
        If My.Settings.CirMonitorTest Then
            t2 = DateAdd(DateInterval.Second, (interval * roundclient), startclient)
            roundclient += 1
        End If
        Dim t1 As Date = DateAdd(DateInterval.Second, 1 - interval, t2)
        If e.Argument IsNot Nothing Then
            ' A String() passes as Object() through array covariance; index 0 is the location id
            ' and index 1 is the zone id.
            Dim para As Object() = e.Argument
            Dim ds As DataSet = vtcservice.getCirOnZone(para(0).ToString, para(1).ToString, t1.ToString("yyyyMMdd HHmmss"), t2.ToString("yyyyMMdd HHmmss"))
            If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) AndAlso (ds.Tables(0).Rows.Count > 0) Then
                Dim sortcolumn As String = If(My.Settings.ClientSort = "", "registname", My.Settings.ClientSort)
                Dim result As New KeyValuePair(Of Date, DataTable)(t2, (From row As DataRow In ds.Tables(0) Order By (row(sortcolumn).ToString.ToLower)).CopyToDataTable)
                e.Result = result
            Else
                e.Result = New KeyValuePair(Of Date, DataTable)(t2, Nothing)
            End If
        Else
            e.Result = New KeyValuePair(Of Date, DataTable)(t2, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Binds client results and reschedules in the same way as the other two completed handlers.
    ''' </summary>
    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        
        If IsDisposed Then Return

        Dim result As KeyValuePair(Of Date, DataTable) = If(e.Error Is Nothing, CType(e.Result, KeyValuePair(Of Date, DataTable)), New KeyValuePair(Of Date, DataTable)(Now, Nothing))
        BindingSource3.DataSource = result.Value
        ' Mono's grid reads a binding source's new list only when it is bound again.
        dgvClient.DataSource = Nothing : dgvClient.DataSource = BindingSource3

        Dim second As Integer = DateDiff(DateInterval.Second, result.Key, Now)
        If My.Settings.CirMonitorTest Then
            second = 3
        End If
        If second < interval Then
            Dim timer As New Timer With {.Interval = (interval - second) * 1000}
            AddHandler timer.Tick, Sub()
                                       timer.Enabled = False
                                       ' Both combo boxes are read when the timer fires, so the
                                       ' next query uses the current location and zone.
                                       Dim rowViewloc As DataRowView = tscClientLoc.SelectedItem
                                       Dim rowViewzone As DataRowView = tscClientZone.SelectedItem
                                       Dim locid As String = rowViewloc("locationid").ToString
                                       Dim zoneid As String = rowViewzone("vtczoneid").ToString
                                       BackgroundWorker3.RunWorkerAsync(New String() {locid, zoneid})
                                       timer.Dispose()
                                   End Sub
            timer.Enabled = True
        Else
            ' When the fetch took an interval or longer, the next run starts at once with the
            ' current selections.
            Dim rowViewloc As DataRowView = tscClientLoc.SelectedItem
            Dim rowViewzone As DataRowView = tscClientZone.SelectedItem
            Dim locid As String = rowViewloc("locationid").ToString
            Dim zoneid As String = rowViewzone("vtczoneid").ToString
            BackgroundWorker3.RunWorkerAsync(New String() {locid, zoneid})
        End If
    End Sub

    ''' <summary>
    ''' Applies the client threshold to each rebound row.
    ''' </summary>
    Private Sub dgvClient_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvClient.DataBindingComplete
        For Each row As DataGridViewRow In dgvClient.Rows
            If CType(row.Cells(ColClientTotal.Name).Value, Integer) >= maxvtcrec Then
                row.DefaultCellStyle.ForeColor = Color.Red
            Else
                row.DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the client sort column, which BackgroundWorker3_DoWork reads on its next run.
    ''' </summary>
    Private Sub dgvClient_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvClient.ColumnHeaderMouseClick
        My.Settings.ClientSort = dgvClient.Columns(e.ColumnIndex).DataPropertyName
        My.Settings.Save()
    End Sub

End Class
