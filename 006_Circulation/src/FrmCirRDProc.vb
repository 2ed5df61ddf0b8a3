' Shows resource-delivery requests for one process status and one location in a grid, with a count
' on each status button. The constructor loads the location list, and Load clicks the All status
' button. Each status button puts its Tag into CurrentProcessid, and CurrentLocationid follows the
' location combo; both feed ShowRequestList, and Refresh uses the location to recount every
' button. The request-code or patron filter and the delivery-type filter only hide or show rows
' already in the grid. Opening a request's info dialog and confirming with OK recounts the buttons
' and reloads the All status list.
Imports System.Threading
Imports BelsaVik.Database
Imports BelsaVik.Library
Public Class FrmCirRDProc
    Inherits BelsaVik._inheritForm
    Const formid As Integer = 55
    Dim dtlocation As DataTable
    Dim rd As New ResourceDelivery
    ''' <summary>
    ''' Replaced by the Tag of whichever status button was clicked last, and used again by location
    ''' changes, Refresh and the transit dialog.
    ''' </summary>
    Dim CurrentProcessid As String = "1"
    ''' <summary>
    ''' Starts at the configured location, which Load_location selects in the combo; location
    ''' changes and tsbRefresh overwrite it with the combo's value.
    ''' </summary>
    Dim CurrentLocationid As String = BelsaVik.Library.LibConfig.LocationID

    Public Sub New()
        InitializeComponent()

        ' The combo's change handler has no Handles clause and is attached only through AddHandler
        ' in Refresh.
        Load_location()

    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh to recount requests per status button. Without the borrow
    ''' privilege it shows a permission message and queues the close through BeginInvoke, so the
    ''' form closes after this call returns; the recount below still runs first.
    ''' </summary>
    Public Overrides Sub Refresh()
        If BelsaVik.Member.UserPrivilege.Permission("BORPRIVFLAG") = False Then
            MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิทำรายการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.unloadMe))
        End If
        ' Removing before adding keeps exactly one subscription however often Refresh runs, since
        ' RemoveHandler of a handler not yet attached does nothing.
        RemoveHandler cbolocation.SelectedIndexChanged, AddressOf cbolocation_SelectedIndexChanged
        AddHandler cbolocation.SelectedIndexChanged, AddressOf cbolocation_SelectedIndexChanged
        ' Each button's Tag is the process id passed to GetCountRequestAll; "f0" drops decimals,
        ' so a count of 12 shows as "All status (12)".
        btnAllstatus.Text = String.Format("All status ({0})", rd.GetCountRequestAll(btnAllstatus.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnOrdersent.Text = String.Format("Order sent ({0})", rd.GetCountRequestAll(btnOrdersent.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnWaitingMember.Text = String.Format("Waiting for member approve change ({0})", rd.GetCountRequestAll(btnWaitingMember.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnOrderReceived.Text = String.Format("Order received ({0})", rd.GetCountRequestAll(btnOrderReceived.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnWaitingfortransit.Text = String.Format("Waiting for transit ({0})", rd.GetCountRequestAll(btnWaitingfortransit.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnintransit.Text = String.Format("Intransit ({0})", rd.GetCountRequestAll(btnintransit.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnwaitingforuser.Text = String.Format("Waiting for member receive ({0})", rd.GetCountRequestAll(btnwaitingforuser.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnDelivered.Text = String.Format("Delivered ({0})", rd.GetCountRequestAll(btnDelivered.Tag.ToString, CurrentLocationid).ToString("f0"))
        btnRejected.Text = String.Format("Rejected ({0})", rd.GetCountRequestAll(btnRejected.Tag.ToString, CurrentLocationid).ToString("f0"))
    End Sub

    Public Sub refreshData()
    End Sub


    ''' <summary>
    ''' The click goes through btndisplayList_Click, so the first list uses the All status Tag and
    ''' that button is highlighted.
    ''' </summary>
    Private Sub FrmCirRDProc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnAllstatus.PerformClick()
    End Sub

    ''' <summary>
    ''' Stores the new location before reloading so that later status clicks use it; Me.Refresh then
    ''' recounts the buttons for this location.
    ''' </summary>
    Private Sub cbolocation_SelectedIndexChanged(sender As Object, e As EventArgs)
        CurrentLocationid = cbolocation.ComboBox.SelectedValue.ToString
        ShowRequestList(CurrentProcessid, cbolocation.ComboBox.SelectedValue.ToString)
        Me.Refresh()
    End Sub
    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds active locations to the combo, showing "initial : Thai name" (the alias keeps the
    ''' locationnamethai column name for DisplayMember), then appends an all-locations entry and
    ''' selects the configured location.
    ''' </summary>
    Private Sub Load_location()
        Try
            dtlocation = New DataTable

            Dim sql As String = "select locationid, locationinitial || ' : ' ||locationnamethai locationnamethai from lib_location where locationstatus = 1 order by locationnamethai"
            Dim db As New DbExecute
            dtlocation = db.GetRows(sql)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If IsNothing(dtlocation) = False Then
                cbolocation.ComboBox.DataSource = dtlocation
                cbolocation.ComboBox.ValueMember = "locationid"
                cbolocation.ComboBox.DisplayMember = "locationnamethai"
            End If
            ' Added after binding, so "ALL Location" with id 0 shows after the sorted locations.
            dtlocation.Rows.Add(0, "ALL Location")
            ' Chosen after the row is added: under Mono an added row clears the combo's choice.
            cbolocation.ComboBox.SelectedValue = CDec(CurrentLocationid)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid before querying, so a failed query leaves it empty with the error text from
    ''' rd.GetError under code 03.55.2.1.
    ''' </summary>
    Public Sub ShowRequestList(ByVal processid As String, ByVal locationid As String)
        dgvRequestList.Rows.Clear()
        Dim aTable As DataTable = rd.GetRequestHeaderAll(processid, locationid)
        Try
            If IsNothing(aTable) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 2, "1") & vbCrLf & rd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            dgvRequestList.EndEdit()

            ' Each Select branch below assigns this, so no value carries over from the previous
            ' row.
            Dim patronpaystatus As String = ""

            For Each dr As DataRow In aTable.Rows
                Dim ddtypeimage As Image = My.Resources.FileDelivery16
                ' Payment status "2" shows Paid, "1" Waiting, and any other value, empty included,
                ' Unpaid.
                Select Case dr.Item("paymentstatus").ToString
                    Case "2"
                        patronpaystatus = "Paid"
                    Case "1"
                        patronpaystatus = "Waiting"
                    Case Else
                        patronpaystatus = "Unpaid"
                End Select
                ' ddtypeid 1, 2 and 3 pick the file, point and home icons; any other id keeps the
                ' file icon set above.
                Select Case dr.Item("ddtypeid").ToString
                    Case "1"
                        ddtypeimage = My.Resources.FileDelivery16
                    Case "2"
                        ddtypeimage = My.Resources.PointDelivery16
                    Case "3"
                        ddtypeimage = My.Resources.HomeDelivery16
                End Select


                ' Values must follow the grid's column order. The last three fill the
                ' colrequestid, colddtypeid and colrqcurrentprocess cells that the click, filter
                ' and menu handlers read by name. Empty fee or cost becomes 0, and "n2" gives two
                ' decimals, e.g. 1234.5 becomes "1,234.50" under a culture with those separators.
                dgvRequestList.Rows.Add(
                 False,
                 ddtypeimage,
                 dr.Item("requestcode").ToString,
                 CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr.Item("requestdate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(dr.Item("requesttime").ToString),
                dr.Item("barcode").ToString,
                dr.Item("patronname").ToString,
                (If(dr.Item("totalfee").ToString = "", 0.0, CDbl(dr.Item("totalfee")))).ToString("n2"),
                 (If(dr.Item("shippingcost").ToString = "", 0.0, CDbl(dr.Item("shippingcost")))).ToString("n2"),
                 (If(dr.Item("totalcost").ToString = "", 0.0, CDbl(dr.Item("totalcost")))).ToString("n2"),
                 patronpaystatus,
                 dr.Item("reqprocess").ToString,
                 My.Resources.Edit16,
                 dr.Item("requestid"),
                 dr.Item("ddtypeid"),
                 dr.Item("rqcurrentprocess").ToString
                 )


            Next
            dgvRequestList.Refresh()
            ' Counts every fetched row; the filters later rewrite this label with their visible
            ' count.
            lbtotal.Text = String.Format("Total {0} record(s)", aTable.Rows.Count)
            dgvRequestList.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by every status button: resets all of them to WhiteSmoke, highlights the clicked one,
    ''' and loads its process id at the current location.
    ''' </summary>
    Private Sub btndisplayList_Click(sender As Object, e As EventArgs) Handles btnOrderReceived.Click, btnOrdersent.Click, btnWaitingMember.Click, btnintransit.Click, btnDelivered.Click, btnAllstatus.Click, btnRejected.Click, btnWaitingfortransit.Click, btnwaitingforuser.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Try
                btnAllstatus.BackColor = Color.WhiteSmoke
                btnOrdersent.BackColor = Color.WhiteSmoke
                btnWaitingMember.BackColor = Color.WhiteSmoke
                btnOrderReceived.BackColor = Color.WhiteSmoke
                btnintransit.BackColor = Color.WhiteSmoke
                btnDelivered.BackColor = Color.WhiteSmoke
                btnRejected.BackColor = Color.WhiteSmoke
                btnWaitingfortransit.BackColor = Color.WhiteSmoke
                btnwaitingforuser.BackColor = Color.WhiteSmoke
            Catch ex As Exception

            End Try

            ' Any exception from here on is swallowed, and Finally restores the cursor.
            Dim btn As Button = DirectCast(sender, Button)
            CurrentProcessid = btn.Tag.ToString
            btn.BackColor = Color.White
            ShowRequestList(CurrentProcessid, CurrentLocationid)

        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' RowIndex is -1 for the column header. DoEvents lets the wait cursor paint before the info
    ''' dialog is built.
    ''' </summary>
    Private Sub dgvRequestList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRequestList.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Dim fform As New FrmCirRDRequestInfo(dgvRequestList.CurrentRow.Cells("colrequestid").Value.ToString)
            fform.WindowState = FormWindowState.Normal
            ' After OK the counts are redone and the list returns to All status, whatever status
            ' was showing before.
            If fform.ShowDialog = Windows.Forms.DialogResult.OK Then
                Refresh()
                btnAllstatus.PerformClick()
            End If
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Applies the text filter on Enter with VB's Like operator, so "RQ*" matches codes that start
    ''' with RQ, while text without wildcards must match the whole value. Filter type 0 searches the
    ''' request-code column; any other choice, none included, searches the patron-code column.
    ''' </summary>
    Private Sub tstfilter_KeyUp(sender As Object, e As KeyEventArgs) Handles tstfilter.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim count As Integer = 0
            If tstfilter.Text <> "" Then
                Dim fname As String = "colpatroncode"
                Select Case cbofiltertype.SelectedIndex
                    Case 0
                        fname = "colreqcode"
                End Select

                For Each dr As DataGridViewRow In dgvRequestList.Rows
                    If dr.Cells(fname).Value.ToString() Like tstfilter.Text Then
                        dr.Visible = True
                        count += 1
                    Else
                        dr.Visible = False
                    End If
                Next
            Else
                For Each dr As DataGridViewRow In dgvRequestList.Rows
                    dr.Visible = True
                    count += 1
                Next
            End If
            lbtotal.Text = String.Format("Total {0} record(s)", count.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Clears the text filter first and then sets visibility on every row, so the type filter
    ''' replaces any earlier filter. Home, Point and File map to ddtypeid 3, 2 and 1, the same ids
    ''' ShowRequestList uses for its icons; All Type shows every row.
    ''' </summary>
    Private Sub tsbddtypefilter_Click(sender As Object, e As EventArgs) Handles tsbHome.Click, tsbAlltype.Click, tsbPoint.Click, tsbfile.Click
        If tstfilter.Text <> "" Then
            cbofiltertype.SelectedIndex = -1
            tstfilter.Text = ""
        End If
        Dim tsb As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim ddtypefilter As String = "3"
        Select Case tsb.Name
            Case tsbHome.Name
                ddtypefilter = "3"
                mnufiltertype.Text = "Home"
            Case tsbPoint.Name
                ddtypefilter = "2"
                mnufiltertype.Text = "Point"
            Case tsbfile.Name
                ddtypefilter = "1"
                mnufiltertype.Text = "File"
            Case Else
                ddtypefilter = ""
                mnufiltertype.Text = "All Type"

        End Select
        Dim count As Integer = 0
        If ddtypefilter = "" Then
            For Each dr As DataGridViewRow In dgvRequestList.Rows
                dr.Visible = True
                count += 1
            Next
        Else
            For Each dr As DataGridViewRow In dgvRequestList.Rows
                If dr.Cells("colddtypeid").Value.ToString = ddtypefilter Then
                    dr.Visible = True
                    count += 1
                Else
                    dr.Visible = False
                End If
            Next
        End If

        lbtotal.Text = String.Format("Total {0} record(s)", count.ToString)

    End Sub

    ''' <summary>
    ''' Only clicks on the edit column do anything. The cursor is reset before the modal dialog, so
    ''' the normal cursor shows while it is open.
    ''' </summary>
    Private Sub dgvRequestList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRequestList.CellClick
        If IsNothing(dgvRequestList.CurrentRow) Then Exit Sub
        If dgvRequestList.CurrentRow.Index = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim index As Integer = 3

            Select Case e.ColumnIndex
                Case Coledit.Index
                    Dim fform As New FrmCirRDRequestInfo(dgvRequestList.CurrentRow.Cells("colrequestid").Value.ToString)
                    fform.WindowState = FormWindowState.Normal
                    Me.Cursor = Cursors.Default
                    If fform.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Refresh()
                        btnAllstatus.PerformClick()
                    End If

            End Select


        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reads the location straight from the combo, so the list and counts match its current choice.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        CurrentLocationid = cbolocation.ComboBox.SelectedValue.ToString
        ShowRequestList(CurrentProcessid, cbolocation.ComboBox.SelectedValue.ToString)
        Refresh()
    End Sub

    ''' <summary>
    ''' Right-clicking a row opens the context menu; the transit item is visible only for point
    ''' deliveries (ddtypeid "2") whose current process is 4.
    ''' </summary>
    Private Sub dgvRequestList_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvRequestList.MouseDown
        If dgvRequestList.Rows.Count <= 0 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As System.Windows.Forms.DataGridView.HitTestInfo = Me.dgvRequestList.HitTest(e.X, e.Y)
            If ht.RowIndex > -1 And ht.RowIndex <= (Me.dgvRequestList.Rows.Count - 1) Then
                Dim rowprocessid As Integer = CInt(dgvRequestList.Rows(ht.RowIndex).Cells("colrqcurrentprocess").Value)
                Dim ddtypeid As String = dgvRequestList.Rows(ht.RowIndex).Cells("Colddtypeid").Value.ToString
                If rowprocessid = 4 AndAlso ddtypeid = "2" Then
                    cmdTransitpoint.Visible = True
                Else
                    cmdTransitpoint.Visible = False
                End If
                cmuMenu.Show(dgvRequestList, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' CurrentRow is the right-clicked row, because dgvRequestList_CellMouseDown makes that cell
    ''' current. After OK only the list is reloaded, not the button counts.
    ''' </summary>
    Private Sub cmdTransitpoint_Click(sender As Object, e As EventArgs) Handles cmdTransitpoint.Click
        Dim fedit As New FrmCirRDTransit(dgvRequestList.CurrentRow.Cells("ColReqcode").Value.ToString)
        If fedit.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowRequestList(CurrentProcessid, cbolocation.ComboBox.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Makes a right-clicked cell current and selected so that menu actions act on that row. A -1
    ''' index means a header was clicked.
    ''' </summary>
    Private Sub dgvRequestList_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRequestList.CellMouseDown
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Return

        Try
            Dim cell As DataGridViewCell = TryCast((TryCast(sender, DataGridView)), DataGridView)(e.ColumnIndex, e.RowIndex)

            If Not cell.Selected Then
                cell.DataGridView.ClearSelection()
                cell.DataGridView.CurrentCell = cell
                cell.Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 0, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
End Class
