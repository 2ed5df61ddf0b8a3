' Lists registered client machines from lib_client, each with its most recent login, filtered by a
' location chosen in the toolbar combo box. The constructor loads the locations, binds the combo
' with an extra "all" entry whose id is 0, attaches the selection handler and calls it once to
' fill the grid through getClientdata. Double-clicking a location cell opens FrmSelectLocation on
' the shared dtLocation, saves the choice with updateClientLocation and then reloads. Clicking the
' delete column marks the client inactive and reloads. The time column sorts by the raw date and
' time text kept in each cell's Tag, not by the formatted text on screen.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.General
Imports Oracle.ManagedDataAccess.Client
Public Class FrmClient
    Private Const FormID As Integer = 9
    ''' <summary>
    ''' Holds the location list without the "all" row, so it can be passed as it stands to
    ''' FrmSelectLocation.
    ''' </summary>
    Dim dtLocation As DataTable

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        loadLocation()
    End Sub
    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub
    Private Sub loadLocation()
        Dim lo As New DbExecute
        Dim sql As String = ""
        sql = "select locationinitial||' - '||locationnamethai locationname, locationid from lib_location where locationid <> 99 order by locationinitial "
        dtLocation = lo.GetRows(sql)
        ' If there is no table and an error message, the sub returns before the combo is bound and
        ' the handler attached, so the grid stays empty. If there is no table and no error, an
        ' empty table with the same two columns keeps the binding below working.
        If dtLocation Is Nothing Then
            Dim error_msg As String = lo.GetError
            If error_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", FormID, 1, "1") + vbNewLine + error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            dtLocation = New DataTable
            dtLocation.Columns.Add("locationname")
            dtLocation.Columns.Add("locationid")
        End If
        ''### combobox loc
        Dim cblocation As DataTable = dtLocation.Copy
        ' The "all" row goes into a copy at index 0, so dtLocation never offers it. Its id 0 is
        ' the value getClientdata treats as "no filter".
        Dim newrows As DataRow = cblocation.NewRow
        newrows("locationname") = getMessage("ทั้งหมด")
        newrows("locationid") = 0
        cblocation.Rows.InsertAt(newrows, 0)

        tsclocation.ComboBox.DisplayMember = "locationname"
        tsclocation.ComboBox.ValueMember = "locationid"
        tsclocation.ComboBox.DataSource = cblocation
        ' The handler is attached only after DataSource is set, so binding does not start a query.
        ' The direct call on the next line does the first load.
        AddHandler tsclocation.SelectedIndexChanged, AddressOf tsclocation_SelectedIndexChanged
        tsclocation_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Runs the query, refills the grid and updates the status labels. Returns the table, or
    ''' Nothing on a query error or when the user cancels. The callers shown ignore the result.
    ''' </summary>
    Private Function getClientdata(Optional ByVal locationid As String = "0") As DataTable
        Dim lo As New DbExecute
        Dim sql As String = ""
        sql = " select c.clientid, c.mcaddress, c.locationid,l.locationinitial,l.locationnamethai, "
        sql += " c.computername, a.ipaddress,a.officerid,F.USERNAME ,a.logindate , a.logintime "
        sql += " from lib_client c left join "
        ' The subquery numbers each client's lib_useronline rows by logindate and then logintime,
        ' newest first, and keeps only rank 1. Each client therefore appears once with its latest
        ' login. The left joins keep clients that have never logged in, with blank login columns.
        sql += "(with summary as "
        sql += " (select o.clientid, o.ipaddress, o.officerid, o.logindate, o.logintime , row_number() "
        sql += " over (PARTITION BY o.clientid order by logindate desc,logintime desc ) As rk"
        sql += " from lib_useronline o)"
        sql += " Select s.* "
        sql += " from summary s "
        sql += " where s.rk =1)a "
        sql += " on c.clientid = a.clientid "
        sql += " left join lib_location l On c.locationid = l.locationid "
        sql += " left join lib_ptofficer f on a.officerid = f.officerid "
        ' Only active clients are listed. The delete handler sets status to 0, so a deleted client
        ' drops out on reload.
        sql += " where status = 1"
        If locationid <> "0" Then
            sql += " and c.locationid = :locationid"
        End If
        sql += " order by clientid desc"

        Dim dt As DataTable
        ' The bind parameter is passed only when the filter clause was appended, because
        ' :locationid exists in the SQL only then.
        If locationid = "0" Then
            dt = lo.GetRows(sql)
        Else
            dt = lo.GetRows(sql, New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
        End If
        If dt Is Nothing Then
            Dim error_msg As String = lo.GetError
            If error_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", FormID, 2, "1") + vbNewLine + error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
            dt = New DataTable
        End If
        dgvClient.Rows.Clear()
        ' For more than 3000 rows the user may cancel. Answering Yes leaves the grid already
        ' cleared and the labels unchanged.
        If dt.Rows.Count > 3000 Then
            If MessageBox.Show("การแสดงผลในส่วนนี้จะใช้เวลานาน ต้องการยกเลิกการแสดงผลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Return Nothing
            End If
        End If
        ''###dgv
        Try
            Cursor = Cursors.WaitCursor
            For Each dr As DataRow In dt.Rows
                ' The order of values must match the grid's columns. The click handlers later read
                ' the location id and client id back by column name.
                dgvClient.Rows.Add(New Object() {dr("mcaddress").ToString, _
                                               dr("computername").ToString, _
                                               dr("ipaddress").ToString, _
                                               dr("locationinitial").ToString & " - " & dr("locationnamethai").ToString, _
                                               Dates.DateTime.to_ShortDate(dr("logindate").ToString) & " " & Dates.DateTime.to_LongTime(dr("logintime").ToString), _
                                               dr("USERNAME").ToString, _
                                               My.Resources.GridDelete16, "", dr("locationid").ToString, dr("clientid").ToString})
                ' The Tag holds the raw logindate and logintime joined by a space, for
                ' dgvClient_SortCompare.
                dgvClient.Rows(dgvClient.Rows.Count - 1).Cells(ColTime.Name).Tag = dr("logindate").ToString & " " & dr("logintime").ToString
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
        Dim maxclient As String = Parameters.getParam("maxclient")
        Dim maxclientmsg As String
        ' A numeric setting of 50 gives "Maximum: 50 Client". Any other value is shown without the
        ' unit.
        If IsNumeric(maxclient) Then
            maxclientmsg = "Maximum: {0} Client"
        Else
            maxclientmsg = "Maximum: {0}"
        End If
        tslcMaxclient.Text = String.Format(maxclientmsg, maxclient)
        ' Counts the rows the query returned, even if filling the grid stopped early in the loop.
        tsltotalrecord.Text = String.Format("Total: {0} Client", dt.Rows.Count)
        Return dt
    End Function
    ''' <summary>
    ''' Sets the location on every lib_client row with this mcaddress. Returns True only when
    ''' Execute reports no error and nothing throws.
    ''' </summary>
    Public Function updateClientLocation(ByVal mcaddress As String, ByVal locationid As String) As Boolean
        Try
            Dim sql As String = "update lib_client set locationid = :locationid where mcaddress = :mcaddress "
            Dim lo As New DbExecute()
            lo.Execute(sql, New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100), New SQLParam(":mcaddress", mcaddress, OracleDbType.Varchar2, 100))
            If lo.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", FormID, 3, "1") + vbNewLine + lo.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", FormID, 3, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    Private Sub tsclocation_SelectedIndexChanged(sender As Object, e As EventArgs)
        getClientdata(tsclocation.ComboBox.SelectedValue.ToString)
    End Sub

    Private Sub dgvClient_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvClient.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' After a double click, CurrentRow is the clicked row, so these values belong to the cell
        ' that was hit.
        Dim cur_locationid As String = dgvClient.CurrentRow.Cells(ColLocID.Name).Value.ToString
        Dim cur_mca As String = dgvClient.CurrentRow.Cells(ColMC.Name).Value.ToString
        Dim columnname As String = dgvClient.Columns(e.ColumnIndex).Name
        Select Case columnname
            Case ColLoc.Name
                Dim f As New FrmSelectLocation(dtLocation, cur_locationid)
                If f.ShowDialog() = DialogResult.OK Then
                    If updateClientLocation(cur_mca, f.selectlocation) Then
                        ' Reloads with the current combo filter, so a client moved elsewhere
                        ' vanishes from a filtered list.
                        getClientdata(tsclocation.ComboBox.SelectedValue.ToString)
                    End If
                End If
        End Select
    End Sub

    Private Sub dgvClient_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvClient.CellContentClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim clientid As String = dgvClient.CurrentRow.Cells(ColClient.Name).Value.ToString
        Dim columnname As String = dgvClient.Columns(e.ColumnIndex).Name
        Select Case columnname
            Case ColDel.Name
                If MessageBox.Show(String.Format("ต้องการลบเครื่องลูกข่าย mcaddress {0} หรือไม่", dgvClient.CurrentRow.Cells(ColMC.Name).Value.ToString), "", MessageBoxButtons.YesNo) = DialogResult.No Then
                    Exit Sub
                End If
                Dim lb As New DbExecute()
                ' Marks the client inactive rather than removing the row. The status = 1 condition
                ' makes a repeated delete change nothing.
                lb.Execute("update lib_client set status = 0 where clientid = :clientid and status = 1", New SQLParam(":clientid", clientid, OracleDbType.Varchar2, 100))
                If lb.GetError <> "" Then
                    MessageBox.Show(lb.GetError)
                    Exit Sub

                End If
                getClientdata(tsclocation.ComboBox.SelectedValue.ToString)
        End Select
    End Sub

    Private Sub dgvClient_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgvClient.SortCompare
        ' Only the time column uses this comparison; other columns keep the default sort. The two
        ' Tag strings are compared as text with CompareTo.
        If e.Column.Index = ColTime.Index Then
            Dim a As String = dgvClient.Rows(e.RowIndex1).Cells(ColTime.Name).Tag
            Dim b As String = dgvClient.Rows(e.RowIndex2).Cells(ColTime.Name).Tag

            e.SortResult = a.CompareTo(b)

            e.Handled = True
        End If
    End Sub
End Class
