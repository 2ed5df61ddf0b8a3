' Keeps the branch locations, their weekly opening hours and their holidays in Oracle tables,
' using a three-tab form that loads each tab's grid only when that tab is selected. Grid buttons
' and toolbar buttons open modal child forms in numeric modes, and an OK result reloads the
' matching grid. Location "deletion" sets status columns to 0, and a location with an active
' virtual client is refused. The holiday queries combine rows stored for a real year with rows
' stored under a "yyyy" placeholder that repeat every year. The last loaded tables and the strSQL
' text are held in fields that several methods share.
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Log
Imports Oracle.ManagedDataAccess.Client
Imports PolicyManagement.POMod
Imports BelsaVik
Public Class FrmPOLocation 
    Inherits _inheritForm
	''' <summary>
	''' Supplies the second segment of every error code, so each code from this form starts with
	''' "01.2.".
	''' </summary>
	Const FormID As String = "2"

    Dim DbExecute As DbExecute
    ''' <summary>
    ''' Holds the SQL text shared by the load, lookup and delete methods. Each of them assigns a
    ''' fresh statement with "=" before it appends anything.
    ''' </summary>
    Dim strSQL As String = ""
    Dim sltyear As String
    ''' <summary>
    ''' Hold the result of the last load of each tab, which tsbPrint_Click passes to the report
    ''' form. dtdayofweek is filled once, in the constructor, and is then only read.
    ''' </summary>
    Dim dtLocation, dtOpenHour, dtHoliday, dtdayofweek As DataTable

    Public Sub New() 
        MyBase.New() 
        Me.InitializeComponent() 
        Me.WindowState = FormWindowState.Maximized 
        ' Gives the three checkbox columns (location list, opening hours, holidays) a custom
        ' header cell type instead of the standard header.
        Me.colLocCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        Me.colOpenhourCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        Me.colholdatecheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        dtdayofweek = New DataTable
        ' The culture is read only at this point, so the day names used by Load_OpenHour, the
        ' search combo and the delete confirmation keep the language the form was created in.
        dtdayofweek = GetDTDayOfWeek() '--เก็บข้อมูลวัน
    End Sub
    ''' <summary>
    ''' Reloads only the location tab and resets the holiday year label to the server's current
    ''' year. The holiday grid shows the new year the next time it loads.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_Location()
        Dim yr As String = Dates.DateTime.GetServerDateTime("YYYY", True)
        Me.lbYear.Text = yr
    End Sub

    Public Sub unloadMe()
        Me.Close()
    End Sub

    '--เลือกตาม tab 
    Private Sub TCLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCLocation.SelectedIndexChanged
        ' The holiday branch binds the location combo first. Binding can raise
        ' cboLocation_SelectedIndexChanged, which already loads the holidays; the Load_Holiday
        ' call after it then loads them again for all locations.
        Select Case TCLocation.SelectedTab.Name
            Case Me.tpLocation.Name  'สำหรับ Location
                Load_Location()
            Case Me.tpOpenhours.Name
                Load_OpenHour()
            Case Me.tpHoliday.Name
                load_comboLocation()
                Load_Holiday()
        End Select
    End Sub

#Region "Location"
    Private Sub dgvLocation_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocationList.CellContentClick
        ' A click on the column header arrives with RowIndex -1, has no data row, and is ignored.
        If e.RowIndex = -1 Then Exit Sub
        Dim selRow As DataGridViewRow = dgvLocationList.Rows(e.RowIndex)
        Try
            ' Only the edit and delete button columns act. Content clicks in any other column,
            ' such as the checkbox, fall through with no effect.
            Select Case dgvLocationList.Columns(e.ColumnIndex).Name
                Case Me.collocEdit.Name '--แก้ไข
                    ' Mode 3 is the edit mode, the same one the toolbar edit button uses. The
                    ' location id comes from the hidden id column.
                    Dim frm As New FrmLocation(dgvLocationList("colloclistlocID", e.RowIndex).Value.ToString, 3)
                    frm.Text = getMessage("แก้ไขข้อมูลสาขา")
                    Select Case frm.ShowDialog()
                        Case DialogResult.OK
                            Me.Load_Location()
                        Case DialogResult.Retry
                            MsgBox(getMessage("ลองอีกครั้ง"))
                    End Select
                Case Me.collocDel.Name  '--ลบ
                    ' The location is shown as "initial - name". The same text becomes the pair's
                    ' Value, which deleteLocation uses both to list blocked locations and to
                    ' remove them from the list.
                    Dim sMassage As String = getMessage("ท่านต้องการลบข้อมูลสาขา {0} ใช่หรือไม่", selRow.Cells(Me.LOCATIONINITIAL.Name).Value & " - " & selRow.Cells(Me.LOCATIONNAME.Name).Value)
                    If MessageBox.Show(sMassage, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim keyvalue As New KeyValuePair(Of String, String)(selRow.Cells(Me.colloclistlocID.Name).Value, selRow.Cells(Me.LOCATIONINITIAL.Name).Value & " - " & selRow.Cells(Me.LOCATIONNAME.Name).Value)
                        ' Wraps the single row in a one-element list so that single and bulk
                        ' deletes take the same checked path through deleteLocation.
                        If deleteLocation(New KeyValuePair(Of String, String)() {keyvalue}.ToList) Then
                            Load_Location()
                        End If
                        Me.Load_Location()
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 12, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dgvLocation_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocationList.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        ' Double-clicking any data cell opens the location read-only in mode 2. An OK result still
        ' reloads the grid.
        Dim frm As New FrmLocation(dgvLocationList("colloclistlocID", e.RowIndex).Value.ToString, 2) 'โหมดแสดงฟอร์มเป็น แสดงข้อมูล
        frm.Text = getMessage("แสดงข้อมูลสาขา")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                '--โหลดข้อมูลใน datagridview อีกครั้ง 
                Load_Location()
            Case DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub
    Private Sub tsbEditLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditLocation.Click
        Dim Locid As New List(Of String)
        ' Commits the checkbox cell being edited, so that a box the user just ticked already has
        ' its Value when the loop reads it.
        dgvLocationList.EndEdit()
        For Each vrow As DataGridViewRow In dgvLocationList.Rows
            If CBool(vrow.Cells("colLocCheck").Value) = True Then
                Locid.Add(vrow.Cells("colloclistlocID").Value.ToString)
            End If
        Next
        If Locid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The ids are gathered first, so the reload after each OK doesn't change which locations
        ' still get a dialog. The dialogs open one after another in grid order.
        For Each vrow As String In Locid
            Dim frm As New FrmLocation(vrow, 3)
            frm.Text = getMessage("แก้ไขข้อมูลสาขา")
            Select Case frm.ShowDialog()
                Case DialogResult.OK
                    Me.Load_Location()
                Case DialogResult.Retry
                    MsgBox(getMessage("ลองอีกครั้ง"))
            End Select
        Next
        Load_Location()
    End Sub
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        Try
            ' This query is deferred. Count below re-runs it over the current rows, and ToList at
            ' the delete call takes the snapshot that deleteLocation may shrink.
            Dim zids = (From r In dgvLocationList.Rows.Cast(Of DataGridViewRow)()
                        Where CBool(r.Cells(colLocCheck.Name).Value)
                        Select New KeyValuePair(Of String, String)(r.Cells(colloclistlocID.Name).Value, r.Cells(Me.LOCATIONINITIAL.Name).Value.ToString & " - " & r.Cells(Me.LOCATIONNAME.Name).Value.ToString))
            If zids.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim msg As String = ""
            msg &= getMessage("ท่านต้องการลบข้อมูลสาขาจำนวน {0} รายการ ใช่หรือไม่", zids.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If deleteLocation(zids.ToList) Then
                    Load_Location()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 11, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Works in two passes: first it counts active virtual clients per location, then it marks
    ''' every location that is not blocked as inactive. It returns False when the check query fails
    ''' or no location is left to update, and returns True once the update pass has been entered.
    ''' </summary>
    Private Function deleteLocation(zids As List(Of KeyValuePair(Of String, String))) As Boolean
        '--ตรวจสอบว่าใน locationID  ที่ต้องการลบ มี maxclient ที่ statusid=1 ในช่วงเวลาใด เวลาหนึ่ง  
        Dim bret As Boolean = False

        ' A new local DbExecute is used here, so the form-level DbExecute field takes no part in
        ' this method.
        Dim DbExecute As New DbExecute
        Dim strSQL As String = ""
        Dim vcount As Integer = 0

        ' Holds display texts ("initial - name") rather than ids, because they go into the message
        ' and serve as the removal key.
        Dim deleregionid As New List(Of String) '--เก็บ locationid ที่ลบไม่ได้ และต้องแจ้ง 
        For Each pair As KeyValuePair(Of String, String) In zids
            ' Counts the virtual clients with vtcstatus 1 in this location's zones whose client
            ' has an open session. For each client, the inner query takes the highest useronlineid
            ' among rows with a null logoffdate.
            strSQL = "select count(vtcid) "
            strSQL &= "from lib_virtualclient a join lib_client b on a.clientid=b.clientid  "
            strSQL &= "join lib_vtczone d on a.vtczoneid = d.vtczoneid "
            strSQL &= "join (select ipaddress, clientid from lib_useronline a, "
            strSQL &= "(select max(useronlineid) useronlineid from lib_useronline "
            strSQL &= "where logoffdate Is null group by clientid) b where a.useronlineid=b.useronlineid) c "
            strSQL &= "on a.clientid=c.clientid "
            strSQL &= "where vtcstatus=1 and d.locationid=:locationid" & vbTab
            vcount = DbExecute.ExecuteScalar(strSQL, New SQLParam(":locationid", pair.Key, OracleDbType.Varchar2, 100))
            ' A failed check ends the whole operation before any update runs, so no location has
            ' been changed at that point.
            If DbExecute.GetError() <> "" Then
                MessageBox.Show(DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Example: three locations are selected and one has two active clients. That one is
            ' listed, and the message reads "can delete 2 of 3".
            If vcount > 0 Then deleregionid.Add(pair.Value)
        Next
        '--ถ้าแจ้ง พร้อมให้ลบที่ลบได้ --
        If deleregionid.Count > 0 Then
            Dim msg As String = ""
            ' String.Join puts the first blocked name right after the heading and each further
            ' name on its own line after "    - ".
            If deleregionid.Count > 0 Then msg &= vbCrLf & "มีเครื่องที่ยังเปิดใช้งานอยู่ในสาขา " & String.Join(vbCrLf & "    - ", deleregionid.ToArray)
            msg &= vbCrLf & "สามารถลบได้ " & zids.Count - deleregionid.Count & " จาก " & zids.Count & " รายการ"
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            For Each areaid In deleregionid
                '--ตัดรายการที่ลบไม่ได้ออก
                Dim tmpareaid = areaid: zids.RemoveAll(Function(o) o.Value = tmpareaid)
            Next
        End If

        ' For each location, the zones are deactivated before the location row. A database error
        ' stops the loop, leaving earlier locations updated and later ones untouched.
        If zids.Count > 0 Then   'ไม่แจ้งเตือน ลบเลย ลบได้
            For Each pair In zids
                ' The status is sent as the string "0". Load_Location only shows rows with
                ' locationstatus '1', so an updated location disappears from the grid.
                strSQL = "update lib_vtczone set VTCZONESTATUS = :statusid"
                strSQL &= " where locationid = :locationid"
                DbExecute.Execute(strSQL, New SQLParam(":statusid", "0", OracleDbType.Varchar2, 100),
                                  New SQLParam(":locationid", pair.Key, OracleDbType.Varchar2, 100))
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return True
                End If

                strSQL = "update lib_location set locationstatus = :statusid"
                strSQL &= " where locationid = :locationid"
                DbExecute.Execute(strSQL, New SQLParam(":statusid", "0", OracleDbType.Varchar2, 100),
                                  New SQLParam(":locationid", pair.Key, OracleDbType.Varchar2, 100))
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return True
                End If
            Next
            MessageBox.Show("ลบรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bret = True
        End If
        Return bret
    End Function


    ''' <summary>
    ''' One handler serves all three grids and writes a 1-based row number into cell index 1 just
    ''' before a row paints. For example, row index 4 shows 5. It writes only when the shown value
    ''' differs.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvLocationList.RowPrePaint, dgvOpenhour.RowPrePaint, dgvHoliday.RowPrePaint
        Dim DataGridView As DataGridView = CType(sender, DataGridView)
        If CStr(DataGridView.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then DataGridView.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub tsbAddLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddLocation.Click
        ' Mode 1 is add, so no location id is passed.
        Dim frm As New FrmLocation("", 1) 'โหมดแสดงฟอร์มเป็น เพิ่ม
        frm.Text = getMessage("เพิ่มข้อมูลสาขา")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                '--โหลดข้อมูลใน datagridview อีกครั้ง 
                Load_Location()
            ' Unlike the other dialogs, a Retry result from the add dialog shows no message.
            Case DialogResult.Retry
        End Select
    End Sub

    ' ใช้ร่วมกัน
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click, tsbPrintOpenhour.Click, tsbPrintHoliday.Click
        ' This handler is wired only to the three print ToolStripButtons, so the cast always
        ' succeeds here.
        Dim tsbtn As ToolStripButton = CType(sender, ToolStripButton)
        Dim frm As FrmPOAdmDoc
        Select Case tsbtn.Name
            Case tsbPrint.Name
                ' Passes the table from the last load of that tab. A tab that has not been loaded
                ' since the form opened still has Nothing in its field.
                frm = New FrmPOAdmDoc("LOCATION", dtLocation)
            Case tsbPrintHoliday.Name
                frm = New FrmPOAdmDoc("HOLIDAY", dtHoliday)
            Case tsbPrintOpenhour.Name
                frm = New FrmPOAdmDoc("OPENHOUR", dtOpenHour)
            Case Else
                frm = New FrmPOAdmDoc("", New DataTable)
        End Select
        frm.Show()
    End Sub
#End Region

#Region "Openhour"

    Private Sub tsbAddOpenhour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddOpenhour.Click
        ' Mode 1 adds opening hours, so neither a location nor a day is given.
        Dim frm As New FrmOpeninghour(1, "", "")
        frm.Text = getMessage("เพิ่มเวลาทำการ")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                Load_OpenHour() '--โหลดข้อมูลใน datagridview อีกครั้ง 
            Case DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

    Private Sub dgvOpenhour_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpenhour.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        Dim colName As String = dgvOpenhour.Columns(e.ColumnIndex).Name

        ' Double-clicks on the checkbox column are ignored, so ticking a box quickly does not open
        ' the dialog.
        If colName = Me.dgvOpenhour.Columns("colOpenhourCheck").Name Then Exit Sub
        ' An opening-hour row is identified by location id and dayofweek ID together, the same
        ' pair the delete statements use in their WHERE clause.
        Dim frm As New FrmOpeninghour(2, dgvOpenhour("colOpenhourLOCID", e.RowIndex).Value.ToString, dgvOpenhour("dayofweek", e.RowIndex).Value.ToString)
        frm.Text = getMessage("แสดงข้อมูลเวลาทำการ")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                Load_OpenHour() '--โหลดข้อมูลใน datagridview อีกครั้ง
            Case DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        Dim locations As New List(Of String)
        ' Commits a pending checkbox edit before the rows are read.
        dgvOpenhour.EndEdit()
        For Each drow As DataGridViewRow In dgvOpenhour.Rows
            If CBool(drow.Cells("colOpenhourCheck").Value) = True Then
                locations.Add(drow.Cells("colOpenhourlocID").Value.ToString())
            End If
        Next
        If locations.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim msg As String = ""
        ' The count comes from the first pass. The rows are then read again to build the location
        ' and day pairs.
        msg &= getMessage("ท่านต้องการแก้ไขข้อมูลจำนวน {0} รายการ ใช่หรือไม่", locations.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' ToList fixes the selection before any dialog opens. Load_OpenHour, run after each
            ' OK, clears and rebuilds the grid rows and so drops the check marks.
            Dim selected = (From r In dgvOpenhour.Rows.Cast(Of DataGridViewRow)()
                            Where CBool(r.Cells("colOpenhourCheck").Value)
                            Select New KeyValuePair(Of String, String)(r.Cells("colOpenhourlocID").Value.ToString, r.Cells("dayofweek").Value.ToString)).ToList()
            For Each pair As KeyValuePair(Of String, String) In selected
                Dim frm As New FrmOpeninghour(3, pair.Key, pair.Value)
                frm.Text = getMessage("ข้อมูลเวลา")
                Select Case frm.ShowDialog
                    Case DialogResult.OK
                        '--โหลดข้อมูลใน datagridview อีกครั้ง
                        Load_OpenHour()
                    Case DialogResult.Retry
                        MsgBox(getMessage("ลองอีกครั้ง"))
                End Select
            Next
        End If
    End Sub
#End Region

#Region "Holiday"
    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        ' The "all" row carries value 0, and Load_Holiday reads "0" as no location filter.
        Load_Holiday(cboLocation.SelectedValue.ToString)
    End Sub
    Private Sub dtpSelectDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSelectDate.ValueChanged
        Dim sdate As String = Format(dtpSelectDate.Value, "yyyMMdd")
        ' A date search always passes "0", so it covers every location whatever the combo shows.
        Load_Holiday("0", sdate)
    End Sub
    Private Sub tsbAddHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddHoliday.Click
        ' FrmHoliday takes the holiday date text, a mode number and a location id. Mode 1 adds a
        ' holiday, so both strings are empty.
        Dim frm As New FrmHoliday("", 1, "")
        frm.Text = getMessage("เพิ่มวันหยุด")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                Load_Holiday()
            Case DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub
#End Region

    Private Sub dgvHoliday_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHoliday.CellContentClick
        If e.RowIndex = -1 Then Exit Sub
        If dgvHoliday.Columns(e.ColumnIndex).Name = Me.edit.Name Then   '--แก้ไข 
            ' The holdate passed is the stored text, which may still hold the "yyyy" placeholder,
            ' not the display date.
            Dim frm As New FrmHoliday(dgvHoliday("holdate", e.RowIndex).Value.ToString, 3, dgvHoliday("hlocationid", e.RowIndex).Value.ToString)
            frm.Text = getMessage("แก้ไขข้อมูลวันหยุด")
            Select Case frm.ShowDialog
                Case DialogResult.OK
                    Load_Holiday()
                Case DialogResult.Retry
                    MsgBox(getMessage("ลองอีกครั้ง"))
            End Select
        ElseIf dgvHoliday.Columns(e.ColumnIndex).Name = Me.del.Name Then            '--ลบ 
            ' Mode 4 is never shown as a dialog. delResponse is read right after construction: 1
            ' reloads the grid, 0 reports a failure, and any other value does nothing.
            Dim frm As New FrmHoliday(dgvHoliday("holdate", e.RowIndex).Value.ToString, 4, dgvHoliday("hlocationid", e.RowIndex).Value.ToString)
            frm.Text = getMessage("ลบข้อมูลวันหยุด")
            If frm.delResponse = 1 Then
                Load_Holiday()
            ElseIf frm.delResponse = 0 Then
                MessageBox.Show(getMessage("ลบข้อมูลไม่สำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Private Sub dgvHoliday_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHoliday.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        Dim frm As New FrmHoliday(dgvHoliday("holdate", e.RowIndex).Value.ToString, 3, dgvHoliday("hlocationid", e.RowIndex).Value.ToString)
        frm.Text = getMessage("แก้ไขข้อมูลวันหยุด")
        Select Case frm.ShowDialog
            Case DialogResult.OK
                '--โหลดข้อมูลใน datagridview อีกครั้ง 
                Load_Holiday()
            Case DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub
    ''' <summary>
    ''' Keeps the two holiday filter radio buttons mutually exclusive and enables only the control
    ''' that belongs to the checked one.
    ''' </summary>
    Private Sub rbtLocation_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtLocation.MouseCaptureChanged
        If rbtLocation.Checked = True Then
            cboLocation.Enabled = True
            rbtSelectDate.Checked = False
            dtpSelectDate.Enabled = False
        End If
    End Sub
    Private Sub rbtSelectDate_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtSelectDate.MouseCaptureChanged
        If rbtSelectDate.Checked = True Then
            dtpSelectDate.Enabled = True
            rbtLocation.Checked = False
            cboLocation.Enabled = False
        End If
    End Sub
    Private Sub tsbDelHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelHoliday.Click
        ' This list only supplies the count for the messages. The delete loop below reads the grid
        ' rows directly.
        Dim locations As New List(Of String)
        dgvHoliday.EndEdit()
        For Each drow As DataGridViewRow In dgvHoliday.Rows
            If CBool(drow.Cells("colholdatecheck").Value) = True Then
                locations.Add(drow.Cells("hlocationid").Value.ToString())
            End If
        Next
        If locations.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim msg As String = ""
        msg &= getMessage("ท่านต้องการลบข้อมูลวันหยุด {0} รายการ ใช่หรือไม่", locations.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' No reload happens inside the loop, so the grid rows stay the same while they are
            ' walked. A failed row is reported and the loop goes on, and one reload follows at the
            ' end.
            For Each drow As DataGridViewRow In dgvHoliday.Rows
                If CBool(drow.Cells("colholdatecheck").Value) = True Then

                    Dim frm As New FrmHoliday(drow.Cells("holdate").Value.ToString, 4, drow.Cells("hlocationid").Value.ToString)
                    frm.Text = getMessage("ลบข้อมูลวันหยุด")
                    If frm.delResponse = 1 Then
                    ElseIf frm.delResponse = 0 Then
                        MessageBox.Show(getMessage("ลบข้อมูลไม่สำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Next
            Load_Holiday()
        End If
    End Sub
    '--ลบ เวลาทำการ
    Private Sub tsbDelOpenhour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelOpenhour.Click
        Dim locations As New List(Of String)
        Try

            ' Commits a pending checkbox edit so the last tick is counted.
            dgvOpenhour.EndEdit()
            For Each drow As DataGridViewRow In dgvOpenhour.Rows
                If CBool(drow.Cells("colOpenhourcheck").Value) = True Then
                    locations.Add(drow.Cells("colOpenhourLOCID").Value.ToString()) '--เก็บ locationid ที่ลบ
                End If
            Next

            If locations.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim msg As String = ""
            msg &= getMessage("ท่านต้องการลบข้อมูลเวลาทำการ {0} รายการ ใช่หรือไม่", locations.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Deletes one policy row per checked grid row, keyed by location id and dayofweek,
                ' with the same statement as the single delete in dgvOpenhour_CellContentClick.
                strSQL = "delete from lib_locationpolicy"
                strSQL &= " where locationid = :locationid and dayofweek = :dayofweek"
                Dim DbExecute = New DbExecute
                For Each drow As DataGridViewRow In dgvOpenhour.Rows
                    If CBool(drow.Cells("colOpenhourcheck").Value) = True Then
                        '--ลบ เวลาทำการของแต่ละวัน
                        DbExecute.Execute(strSQL, New SQLParam(":locationid", drow.Cells("colOpenhourLOCID").Value.ToString, OracleDbType.Varchar2, 100),
                                          New SQLParam(":dayofweek", drow.Cells("dayofweek").Value.ToString, OracleDbType.Varchar2, 100))
                        ' A failure is reported with the location's name and code 01.2.10.1. The
                        ' remaining checked rows are still processed.
                        If DbExecute.GetError() <> "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 10, "1") + vbCrLf + getMessage("ไม่สามารถลบข้อมูลเวลาทำการของสาขา {0} : {1}", getLocationName(drow.Cells("colOpenhourLOCID").Value.ToString),
                                                                                       DbExecute.GetError()))
                        End If
                    End If
                Next
                ' The grid is reloaded unfiltered even if a search filter was active before the
                ' delete.
                Load_OpenHour()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 10, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '--แสดง search openhour
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The panel toggles visibility, and both combos are bound again each time it opens.
        If pnlSeachOpenhour.Visible = True Then
            Me.pnlSeachOpenhour.Visible = False
        Else
            pnlSeachOpenhour.Visible = True
            ' load วัน
            cboopenhourdate.DataSource = dtdayofweek
            cboopenhourdate.ValueMember = "ID"
            cboopenhourdate.DisplayMember = "Name"
            cboopenhourdate.SelectedIndex = -1
            '----- โหลด combo หา location
            Dim dt As DataTable = GetDTLocation()
            ' Appends an "all" row with id 0 after the real locations.
            ' cboopenhourloc_SelectionChangeCommitted treats the value "0" as no filter.
            dt.Rows.Add(0, getMessage("ทั้งหมด"), getMessage("ทั้งหมด"))
            cboopenhourloc.DataSource = dt
            cboopenhourloc.ValueMember = "LOCATIONID"
            cboopenhourloc.DisplayMember = "LOCATIONNAME"
            cboopenhourloc.SelectedValue = 0
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by a user choice, so the SelectedIndex and
    ''' SelectedValue assignments made when the panel opens don't load anything.
    ''' </summary>
    Private Sub cboopenhourloc_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboopenhourloc.SelectionChangeCommitted
        If cboopenhourloc.SelectedIndex = -1 Then Exit Sub
        ' Value "0" is the appended "all" row and loads every location. Any other value filters by
        ' that location id.
        If cboopenhourloc.SelectedValue.ToString = "0" Then
            Load_OpenHour()
        Else
            '--1 คือ locationid
            Load_OpenHour("1", cboopenhourloc.SelectedValue.ToString)
        End If
    End Sub

    Private Sub cboopenhourdate_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboopenhourdate.SelectionChangeCommitted
        ' Clearing the combo from code sets SelectedIndex to -1; this guard covers that case.
        If cboopenhourdate.SelectedIndex = -1 Then Exit Sub
        '--0 คือ วันจันทร์ - อาทิตย์
        Load_OpenHour("0", cboopenhourdate.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Unchecking the location radio switches the search to day mode. Both combos are cleared in
    ''' either case, and the grid keeps its rows until a new choice is made.
    ''' </summary>
    Private Sub rbtopenhourloc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtopenhourloc.CheckedChanged
        If rbtopenhourloc.Checked = True Then
            rbtopenhourdate.Checked = False
            cboopenhourdate.Enabled = False
            cboopenhourloc.Enabled = True
            cboopenhourdate.SelectedIndex = -1
            cboopenhourloc.SelectedIndex = -1
        Else
            rbtopenhourdate.Checked = True
            cboopenhourdate.Enabled = True
            cboopenhourloc.Enabled = False
            cboopenhourdate.SelectedIndex = -1
            cboopenhourloc.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnHNextYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHNextYear.Click
        If lbYear.Text <> "" Then
            ' Example: a year label of 2024 becomes 2025. The reload keeps the location filter
            ' only when the location radio is checked; any date filter is not applied again.
            lbYear.Text = (CInt(lbYear.Text) + 1).ToString
            If rbtLocation.Checked = True Then
                Load_Holiday(cboLocation.SelectedValue.ToString)
            Else
                Load_Holiday("0")
            End If
        End If
    End Sub

    Private Sub btnHPrevYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHPrevYear.Click
        If lbYear.Text <> "" Then
            lbYear.Text = (CInt(lbYear.Text) - 1).ToString
            If rbtLocation.Checked = True Then
                Load_Holiday(cboLocation.SelectedValue.ToString)
            Else
                Load_Holiday("0")
            End If
        End If
    End Sub

    Private Sub FrmPOLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The check runs on every load. Close is posted through BeginInvoke, so it runs after the
        ' Load handler has returned rather than inside it.
        If UserPrivilege.Permission("POLICYPRIVFLAG") = False Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BeginInvoke(New MethodInvoker(AddressOf Me.unloadMe))
            Exit Sub
        End If
    End Sub

#Region "Query"
    '--Load location หา DataTable
    Private Sub Load_Location()
        ' fLine is the method segment of the error code: 1 here, 2 opening hours, 3 holidays, 4
        ' location combo, 5 GetDTLocation, 6 getLocationName.
        Dim fLine As Integer = 1
        dtLocation = New DataTable
        Try
            strSQL = "select locationid, locationinitial,"
            ' nvl falls back to the other language's name when the preferred one is null. For
            ' example, under English culture a location with no English name shows its Thai name.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " nvl(locationnameeng,locationnamethai)  as locationname"
            Else
                strSQL &= " nvl(locationnamethai,locationnameeng) as locationname"
            End If
            strSQL &= " from lib_location"
            ' Only active locations appear, and id '99' is always left out of this grid.
            strSQL &= " where locationstatus = '1' and locationid <> '99' order by locationid"

            Dim DbExecute = New DbExecute
            dtLocation = DbExecute.GetRows(strSQL)
            ' A Nothing result means the query failed. The message appears only when GetError has
            ' text, and the grid keeps whatever it showed before.
            If dtLocation Is Nothing Then
                If DbExecute.GetError() <> "" Then 
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", FormID, fLine, "1") + vbCrLf + DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvLocationList.DataSource = dtLocation
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '--Load openhour หา DataTable
    Private Sub Load_OpenHour(Optional key As String = "", Optional val As String = "")
        ' key chooses the filter and val holds its value: "0" filters by dayofweek, "1" by
        ' location id, and any other key, including the default empty string, loads every row.
        Dim fLine As Integer = 2
        dtOpenHour = New DataTable
        Try
            strSQL = "select lp.dayofweek , lp.holflag,"
            strSQL &= " lp.timeopen, lp.timeclose,"
            strSQL &= " lp.timeopenrcheckout, lp.timeclosercheckout,"
            strSQL &= " lp.timeopenrcheckin, lp.timeclosercheckin,"
            strSQL &= " lp.justreturnedclose, lp.justreturnedhour,"
            strSQL &= " l.locationinitial, l.locationid,"
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " nvl(l.locationnameeng, l.locationnamethai) as locationname "
            Else
                ' Under Thai culture, only the Thai name is used, with no fallback to the English
                ' one.
                strSQL &= " l.locationnamethai as locationname "
            End If
            strSQL &= " from lib_locationpolicy lp, lib_location l"
            strSQL &= " where locationstatus = '1'"
            strSQL &= " and lp.locationid = l.locationid "
            ' ps stays Nothing when no filter is chosen, and then no parameter is sent.
            Dim ps As SQLParam() = Nothing
            If key = "0" Then 'Dayofweek
                strSQL &= " and lp.dayofweek = :dayofweek"
                ps = New SQLParam() {New SQLParam(":dayofweek", val, OracleDbType.Varchar2, 100)}
            ElseIf key = "1" Then 'locationid
                strSQL &= " and lp.locationid = :locationid"
                ps = New SQLParam() {New SQLParam(":locationid", val, OracleDbType.Varchar2, 100)}
            End If
            strSQL &= " order by l.locationid, lp.dayofweek "
            Dim DbExecute = New DbExecute
            dtOpenHour = DbExecute.GetRows(strSQL, ps)
            If dtOpenHour Is Nothing Then
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "1") + vbCrLf + DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' On an empty result, the grid rows are cleared and dtOpenHour stays an empty
                ' table for printing.
                If dtOpenHour.Rows.Count = 0 Then
                    dgvOpenhour.Rows.Clear()
                    Exit Sub
                End If
                '-- แปลง locationid to locationname
                Dim dtLocation As DataTable = GetDTLocation()

                '-- holflag(0:เปิด,1:ปิด )
                Dim dtholflag As DataTable = GetDTHolidayFlag()

                ' The display columns are added to dtOpenHour itself, so the print form gets them
                ' as well.
                dtOpenHour.Columns.Add("day")
                dtOpenHour.Columns.Add("weekend", Type.GetType("System.String"))
                dtOpenHour.Columns.Add("openclose", Type.GetType("System.String"))
                dtOpenHour.Columns.Add("reservecheckout", Type.GetType("System.String"))
                dtOpenHour.Columns.Add("reservecheckin", Type.GetType("System.String"))
                dtOpenHour.Columns.Add("justreturnclose", Type.GetType("System.String"))
                ' The grid is filled row by row rather than bound, so it must be cleared first or
                ' each reload would append a duplicate set.
                dgvOpenhour.Rows.Clear()
                For Each row As DataRow In dtOpenHour.Rows
                    ' The Select filters are built by joining strings. An id with no matching
                    ' lookup row makes the (0) index below throw, and the catch shows code
                    ' 01.2.2.2.
                    Dim locid = dtLocation.Select("locationid = " & row("locationid").ToString)
                    Dim dayid = dtdayofweek.Select("id = " & row("dayofweek").ToString)
                    Dim holfid = dtholflag.Select("id = " & row("holflag").ToString)
                    ' Index 1 is the Name column of the lookup row. For example, dayofweek 1 gives
                    ' Monday and holflag 1 gives Close under English culture.
                    row("day") = dayid(0)(1).ToString
                    row("weekend") = holfid(0)(1).ToString
                    Dim locname = locid(0)(1).ToString
                    '--แปลงเวลาเป็น string
                    row("openclose") = Dates.DateTime.to_LongTime(row("timeopen").ToString).Substring(0, 5) & "-" &
                                       Dates.DateTime.to_LongTime(row("timeclose").ToString).Substring(0, 5)
                    row("reservecheckout") = Dates.DateTime.to_LongTime(row("timeopenrcheckout").ToString).Substring(0, 5) & "-" &
                                       Dates.DateTime.to_LongTime(row("timeclosercheckout").ToString).Substring(0, 5)
                    row("reservecheckin") = Dates.DateTime.to_LongTime(row("timeopenrcheckin").ToString).Substring(0, 5) & "-" &
                                       Dates.DateTime.to_LongTime(row("timeclosercheckin").ToString).Substring(0, 5)
                    row("justreturnclose") = Dates.DateTime.to_LongTime(row("justreturnedclose").ToString).Substring(0, 5)

                    ' The value order must match the grid's column order: the unchecked box, a
                    ' blank number that RowPrePaint fills in, the display texts, then the hidden
                    ' location id and dayofweek, then the edit and delete images.
                    dgvOpenhour.Rows.Add(
                                         False, "", row("day"), row("locationinitial").ToString + ": " + row("locationname").ToString,
                                         row("weekend").ToString, row("openclose"), row("reservecheckout"), row("reservecheckin"),
                                         row("justreturnedhour").ToString, row("justreturnclose"), row("locationid").ToString,
                                         row("dayofweek").ToString, My.Resources.GridEdit, My.Resources.GridDelete)
                Next

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '--Load Holiday ลง Datagridview
    Private Sub Load_Holiday(Optional ByVal locationid As String = "0", Optional ByVal selectedDate As String = "")
        ' The method segment for holiday errors is 3.
        Dim fLine As Integer = 3
        dtHoliday = New DataTable
        Dim sqlpara As New List(Of SQLParam)
        Try
            Dim premonth As String = ""
            ' The characters from index 4 onward are assumed to be month and day, so a placeholder
            ' form can be built. For example, "20240315" gives "yyyy0315".
            If selectedDate <> "" Then
                premonth = "yyyy" & selectedDate.Substring(4, 4)
            End If
            '--policy ตรวจสอบ และแก้ไขให้เป็น YEAR ปัจจุบัน ณ ขณะเปิดหน้าต่างนี้
            If lbYear.Text = "" Then
                ' When the label is empty, the server's current year is used, so the year
                ' parameter below is never empty.
                lbYear.Text = Dates.DateTime.GetServerDateTime("YYYY", True)
            End If
            strSQL = "SELECT  h.Holdate , h.holdesc,  h.holfixflag, "
            strSQL &= " l.locationid, l.locationnamethai as locationname"
            strSQL &= " FROM lib_holiday h,  lib_locholiday lh,  lib_location l"
            strSQL &= " WHERE h.holdate = lh.holdate "
            ' Matches rows that start with the shown year plus the placeholder rows in any letter
            ' case. With year 2024, "20240501" and "yyyy0101" both match.
            strSQL &= " and ((h.holdate like :syear||'%') or ( upper(h.holdate) like 'YYYY%'))"
            sqlpara.Add(New SQLParam(":syear", lbYear.Text, OracleDbType.Varchar2, 100))
            If selectedDate <> "" Then
                ' A date search accepts either the exact date or the same month and day stored
                ' under the placeholder year.
                strSQL &= " AND lh.holdate in ( :sdate, :ysdate)"
                sqlpara.Add(New SQLParam(":sdate", selectedDate, OracleDbType.Varchar2, 100))
                sqlpara.Add(New SQLParam(":ysdate", premonth, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " AND lh.locationid = l.locationid "
            ' "0" leaves out the location condition, so every active location's holidays are
            ' listed.
            If locationid <> "0" Then
                strSQL &= " AND lh.locationid = :locationid"
                sqlpara.Add(New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and l.locationstatus = '1'"
            strSQL &= " order by h.holdate"

            Dim DbExecute As New DbExecute
            dtHoliday = DbExecute.GetRows(strSQL, sqlpara.ToArray())
            ' On failure, the method leaves without rebinding, so the grid keeps its old rows
            ' while dtHoliday is Nothing.
            If dtHoliday Is Nothing Then
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "1") + vbCrLf + DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                ' note holds the repeat-yearly text, hdate the readable date, and holdatereplacey
                ' the stored date with the shown year put in place of the placeholder.
                dtHoliday.Columns.Add("note", Type.GetType("System.String"))
                dtHoliday.Columns.Add("hdate", Type.GetType("System.String"))
                dtHoliday.Columns.Add("holdatereplacey", Type.GetType("System.String"))

				'--ถ้าเลือก "เหมือนกันทุกปี" ให้เพิ่มหมายเหตุ
                For Each drow As DataRow In dtHoliday.Rows
                    ' holfixflag 0 and 1 get their notes. Any other value leaves note empty.
                    Select Case CInt(drow("holfixflag"))
                        Case 0
                            drow("note") = getMessage("ไม่เหมือนกันทุกปี")
                        Case 1
                            drow("note") = getMessage("เหมือนกันทุกปี")
                        Case Else
                    End Select

                    '--แปลงให้อ่านง่ายขึ้น
                    drow("hdate") = Format(CDate(Dates.DateTime.to_ShortDate(drow("holdate").ToString.Replace("yyyy", lbYear.Text))), "dd MMM yyyy")

                    ' This is the sort key. Placeholder rows get the real year, so they sort by
                    ' month and day among the dated rows.
                    drow("holdatereplacey") = drow("holdate").ToString.Replace("yyyy", lbYear.Text)

                Next
                ' Rebind the DataTable by assigning a new DataView as the DataSource. 
                Dim dv As New DataView(dtHoliday)
                ' Sorting through a DataView and ToTable gives a new sorted table, which replaces
                ' the query's holdate order with one by the year-filled date.
                dv.Sort = "holdatereplacey ASC"
                dtHoliday = dv.ToTable
                dgvHoliday.DataSource = dtHoliday

                ' The column display order is set again after each bind, so the date, description,
                ' location, note and edit columns keep their positions.
                With dgvHoliday
                    .Columns("hdate").DisplayIndex = 2
                    .Columns("holdesc").DisplayIndex = 3
                    .Columns("locname").DisplayIndex = 4
                    .Columns("note").DisplayIndex = 5
                    .Columns("edit").DisplayIndex = 6
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '--Load combo ---ร้าน---
    Private Sub load_comboLocation()
        ' The method segment for the combo is 4, used in the exception message.
        Dim fLine As Integer = 4
        Try
            ' GetDTLocation returns Nothing when its query fails, which the branch below checks.
            Dim dt As DataTable = GetDTLocation()
            Dim DbExecute As New DbExecute
            If dt Is Nothing Then
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "", "1") + vbCrLf + DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else  '--ให้แสดงข้อมูลทั้งหมด 
                ' The "all" row with id 0 is appended after the real locations.
                dt.Rows.Add(0, getMessage("ทั้งหมด"), getMessage("ทั้งหมด"))
                ' ValueMember is set before DataSource, so a SelectedIndexChanged raised during
                ' binding already reads locationid through SelectedValue.
                cboLocation.ValueMember = "locationid"
                cboLocation.DisplayMember = "locationname"
                cboLocation.DataSource = dt
                ' Selects the appended "all" row, so the first holiday load after binding covers
                ' every location.
                cboLocation.SelectedValue = CDec(0)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the SQL text from getLocationIDName. A failed query returns Nothing, because Exit
    ''' Function returns the function's default value. An exception returns the empty table created
    ''' at the start.
    ''' </summary>
    Private Function GetDTLocation() As DataTable
        Dim fLine As Integer = 5
        Dim dtLocation As New DataTable
        Try
            Dim DbExecute As New DbExecute
            dtLocation = DbExecute.GetRows(getLocationIDName)
            If dtLocation Is Nothing Then
                If DbExecute.GetError() <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "1") + vbCrLf + DbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dtLocation
    End Function

    ''' <summary>
    ''' Returns "initial:name" in the current culture's language for use in messages, or "" after a
    ''' database error or an exception. Oracle treats a null name in || as empty, which gives just
    ''' "initial:".
    ''' </summary>
    Public Function getLocationName(ByVal locaionid As String) As String
        Dim locname As String = ""
        Dim fLine As Integer = 6
        Try
            strSQL = "select "
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " locationinitial||':'||locationnameeng as locationname "
            Else
                strSQL &= " locationinitial||':'||locationnamethai as locationname "
            End If
            strSQL &= " from lib_location where locationid = :locaionid order by locationid "
            Dim DbExecute As New DbExecute
            locname = DbExecute.GetResult(strSQL, New SQLParam(":locaionid", locaionid, OracleDbType.Varchar2, 100))
            If DbExecute.GetError() <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "1") + vbCrLf + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                locname = ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, fLine, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return locname
    End Function

    ''' <summary>
    ''' Handles the edit and delete image columns of the opening-hours grid. Clicks in other columns
    ''' do nothing.
    ''' </summary>
    Private Sub dgvOpenhour_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpenhour.CellContentClick
        Try
            Select Case dgvOpenhour.Columns(e.ColumnIndex).Name
                Case Me.colLochouredit.Name ' แก้ไข
                    ' The edit button opens mode 3 for the row's location and day, the same mode
                    ' the toolbar edit uses.
                    Dim frm As New FrmOpeninghour(3, dgvOpenhour("colOpenhourLOCID", e.RowIndex).Value.ToString, dgvOpenhour("dayofweek", e.RowIndex).Value.ToString)
                    frm.Text = getMessage("แก้ไขเวลาทำการ")
                    Select Case frm.ShowDialog
                        Case DialogResult.OK
                            Load_OpenHour()
                        Case DialogResult.Retry
                            MsgBox(getMessage("ลองอีกครั้ง"))
                    End Select
                Case Me.colLochourdel.Name
                    Dim locationid As String = dgvOpenhour("colOpenhourLOCID", e.RowIndex).Value.ToString
                    ' The dayofweek ID is looked up in the day table so the confirmation can name
                    ' the day.
                    Dim day = dtdayofweek.Select("id = " & dgvOpenhour("dayofweek", e.RowIndex).Value.ToString)
                    Dim msg As String = ""
                    msg &= getMessage("ท่านต้องการลบข้อมูลเวลาทำการ {0} ของสาขา {1} ใช่หรือไม่", day(0)(1).ToString, getLocationName(locationid))
                    If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Deletes the single policy row for this location and day. The grid is
                        ' reloaded whether or not an error was shown.
                        strSQL = "delete from lib_locationpolicy"
                        strSQL &= " where locationid = :locationid and dayofweek = :dayofweek"
                        Dim DbExecute As DbExecute
                        DbExecute = New DbExecute
                        DbExecute.Execute(strSQL, New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100),
                                          New SQLParam(":dayofweek", dgvOpenhour("dayofweek", e.RowIndex).Value.ToString, OracleDbType.Varchar2, 100))
                        If DbExecute.GetError() <> "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "1") + vbCrLf + getMessage("ไม่สามารถลบข้อมูลเวลาทำการของสาขา {0} ได้",
                                                                                                                           getLocationName(locationid) + vbCrLf +
                                                                                                                           DbExecute.GetError()))
                        End If
                        Load_OpenHour()
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a lookup of IDs 0 to 6, Sunday first, with ID as primary key. The names are Thai
    ''' unless the culture is "en".
    ''' </summary>
    Public Function GetDTDayOfWeek() As DataTable

        Dim dtdayofw As New DataTable
        dtdayofw.Columns.Add("ID")
        dtdayofw.Columns("ID").Unique = True
        dtdayofw.PrimaryKey = {dtdayofw.Columns("ID")}
        dtdayofw.Columns.Add("Name")

        '--แปลงวันเป็น ID และชื่อวัน--------------
        Dim dayid2th As String() = New String() {"วันอาทิตย์", "วันจันทร์", "วันอังคาร", "วันพุธ", "วันพฤหัสบดี", "วันศุกร์", "วันเสาร์"}
        Dim dayid2en As String() = New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        ' The culture is read each time this runs. The form calls it only once, from its
        ' constructor.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            For i = 0 To dayid2en.Length - 1
                dtdayofw.Rows.Add(i, dayid2en(i))
            Next
        Else
            For i = 0 To dayid2th.Length - 1
                dtdayofw.Rows.Add(i, dayid2th(i))
            Next
        End If
        Return dtdayofw
    End Function


    ''' <summary>
    ''' Builds the two-row lookup used to turn holflag into text. The IDs are the array positions, 0
    ''' and 1.
    ''' </summary>
    Public Function GetDTHolidayFlag() As DataTable
        Dim dtholflag As New DataTable
        dtholflag.Columns.Add("ID")
        dtholflag.Columns("ID").Unique = True
        dtholflag.PrimaryKey = {dtholflag.Columns("ID")}
        dtholflag.Columns.Add("Name")
        '-- holflag(0:เปิด,1:ปิด )
        Dim holflag2th As String() = New String() {"ไม่หยุด", "หยุด"}
        Dim holflag2en As String() = New String() {"Open", "Close"}
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            For i = 0 To holflag2en.Length - 1
                dtholflag.Rows.Add(i, holflag2en(i))
            Next
        Else
            For i = 0 To holflag2th.Length - 1
                dtholflag.Rows.Add(i, holflag2th(i))
            Next
        End If
        Return dtholflag
    End Function
#End Region

    Private Sub lbYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lbYear.KeyPress
        ' Lets through only the digits 0 to 9 and control keys such as Backspace, so the year
        ' label holds digits for CInt in the year buttons.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub lbYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbYear.KeyDown
        ' Enter reloads only when the label has exactly four characters. The reload uses the
        ' defaults, all locations and no date, whichever radio is checked.
        If Me.lbYear.Text <> "" And e.KeyCode = Keys.Return Then
            If Len(lbYear.Text) <> 4 Then
                MessageBox.Show("กรุณาระบุปีจำนวน 4 หลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Load_Holiday()
        End If
    End Sub

End Class
