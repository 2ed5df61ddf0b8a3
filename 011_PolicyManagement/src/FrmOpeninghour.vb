' Maintains the weekly opening-hour policy rows in lib_locationpolicy: the user ticks one or more
' locations and days of the week, marks the day as a holiday or not, and sets seven times plus a
' return-hour value. The constructor stores a mode and an existing location/day key. Refresh fills
' both grids, sets which controls can be edited for that mode, and for modes 2, 3 and 5 loads the
' stored row for that key. Save validates the input and copies the pickers into the private string
' fields. It then either inserts one row per ticked location and day, updates the single keyed
' row, or just closes, depending on the mode.
Imports BelsaVik.Database
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client

Public Class FrmOpeninghour
    Inherits BelsaVik._inheritForm

    Const FormID = 34
    Private DbExecute As BelsaVik.Database.DbExecute
    ''' <summary>
    ''' Shared by the insert, update and select methods, each of which rebuilds it from scratch
    ''' before use.
    ''' </summary>
    Private strSQL As String = ""
    Private mode As Integer
    Private LocationID As String
    Private dayofweek As String
    ''' <summary>
    ''' These time fields hold six-digit strings such as "083000". btnSaveClick fills them, and
    ''' InsertLocationPolicy and EditLocationPolicy read them, so save must always run before either
    ''' SQL method.
    ''' </summary>
    Private TimeOpen As String
    Private TimeClose As String
    Private OpenReserveCheckout As String
    Private CloseReserveCheckout As String
    Private OpenReserveCheckIn As String
    Private CloseReserveCheckIn As String
    Private JustReturnedClose As String
    Private JustReturnedHour As String
    ''' <summary>
    ''' "1" marks the day as a holiday and "0" as open; btnSaveClick sets it again just before
    ''' writing, so that value is the one stored.
    ''' </summary>
    Private HolFlag As String

    ''' <summary>
    ''' Mode defaults to 1; the location and day arguments only matter for the modes that load or
    ''' update an existing row.
    ''' </summary>
    Public Sub New(Optional ByVal _mode As Integer = 1, Optional _locationid As String = "", Optional ByVal _dayofweek As String = "")
        InitializeComponent()

        mode = _mode
        LocationID = _locationid
        dayofweek = _dayofweek
    End Sub
    ''' <summary>
    ''' editpanel runs before CurrentLocationPolicy in each branch because editpanel blanks the text
    ''' boxes; in the reverse order the loaded return-hour value would be wiped.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        load_location()
        load_dayofweek()

        ' Modes 1 and 5 save by inserting, mode 3 by updating, and mode 2 is view-only; mode 4
        ' changes nothing here.
        Select Case mode
            Case 1
                dgvLocation.ReadOnly = False
                dgvDayofWeek.ReadOnly = False
                cbxLocation.Enabled = True
                cbxDayofweek.Enabled = True

                editpanel(pnlTime, 1)

            ' View-only mode locks the grids and the panel, and repurposes the save button as a
            ' close button.
            Case 2

                dgvLocation.ReadOnly = True
                dgvDayofWeek.ReadOnly = True
                cbxLocation.Enabled = False
                cbxDayofweek.Enabled = False


                editpanel(pnlTime, 0)

                btnCancel.Visible = False
                btnSave.Text = getMessage("ปิด")

                CurrentLocationPolicy()
            ' Edit mode loads the existing row for the constructor's location and day, which
            ' EditLocationPolicy later updates.
            Case 3

                dgvLocation.ReadOnly = False
                dgvDayofWeek.ReadOnly = False
                cbxLocation.Enabled = True
                cbxDayofweek.Enabled = True

                editpanel(pnlTime, 1)
                CurrentLocationPolicy()


            ' Mode 5 loads an existing row as a starting point, but save inserts rows for whatever
            ' is ticked.
            Case 4
            Case 5

                dgvLocation.ReadOnly = False
                dgvDayofWeek.ReadOnly = False
                cbxLocation.Enabled = True
                cbxDayofweek.Enabled = True

                editpanel(pnlTime, 1)

                CurrentLocationPolicy()

        End Select


        ' The handlers are attached after the load above, so on the first Refresh the radio
        ' changes made by CurrentLocationPolicy do not run them.
        AddHandler rbtNotWeekend.CheckedChanged, AddressOf rbtNotWeekend_CheckedChanged
        AddHandler rbtWeekend.CheckedChanged, AddressOf rbtWeekend_CheckedChanged

    End Sub
    ''' <summary>
    ''' Locks (mode 0) or unlocks (mode 1) only the text boxes and date pickers directly inside the
    ''' given table; other values of mode do nothing.
    ''' </summary>
    Sub editTablelayout(ByVal tableLayout As TableLayoutPanel, ByVal mode As Integer)

        If mode = 1 Then
            For Each c As Control In tableLayout.Controls
                If TypeOf c Is TextBox Then
                    Dim cm As TextBox = CType(c, TextBox)
                    cm.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                    cm.ReadOnly = False
                ElseIf TypeOf c Is DateTimePicker Then
                    Dim cm As DateTimePicker = CType(c, DateTimePicker)
                    cm.Enabled = True
                End If
            Next

        ElseIf mode = 0 Then

            For Each c As Control In tableLayout.Controls
                If TypeOf c Is TextBox Then
                    c.BackColor = SystemColors.Window
                    Dim cm As TextBox = CType(c, TextBox)
                    cm.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                    cm.ReadOnly = True

                ElseIf TypeOf c Is DateTimePicker Then
                    Dim cm As DateTimePicker = CType(c, DateTimePicker)
                    cm.Enabled = False
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Like editTablelayout but one level deeper: it walks each TableLayoutPanel inside the panel
    ''' and handles more control types. In both modes it clears text boxes. Mode 0 does not hide the
    ''' panel, while mode 1 makes it visible.
    ''' </summary>
    Sub editpanel(ByVal panelID As Panel, ByVal mode As Integer)
        If mode = 1 Then
            panelID.Visible = True
            For Each c As Control In panelID.Controls

                If TypeOf c Is TableLayoutPanel Then
                    For Each cm As Control In c.Controls

                        ' TextBox is tested first, so any control that is a TextBox takes this
                        ' branch before the later ones are checked.
                        If TypeOf cm Is TextBox Then
                            cm.Text = ""
                            Dim cmth As TextBox = CType(cm, TextBox)
                            cmth.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                            cmth.ReadOnly = False

                        ElseIf TypeOf cm Is WaterMarkTextBox Then
                            cm.Text = ""
                            Dim cmth As WaterMarkTextBox = CType(cm, WaterMarkTextBox)
                            cmth.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                            cmth.ReadOnly = False
                        ElseIf TypeOf cm Is ComboBox Then
                            Dim cmth As ComboBox = CType(cm, ComboBox)
                            cmth.Enabled = True
                        ElseIf TypeOf cm Is DateTimePicker Then
                            Dim cmth As DateTimePicker = CType(cm, DateTimePicker)
                            cmth.Enabled = True
                        ElseIf TypeOf cm Is ListView Then
                            Dim cmth As ListView = CType(cm, ListView)
                            cmth.Enabled = True
                        ElseIf TypeOf cm Is RadioButton Then
                            Dim cmth As RadioButton = CType(cm, RadioButton)
                            cmth.Enabled = True
                        ElseIf TypeOf cm Is DataGridView Then
                            Dim cmth As DataGridView = CType(cm, DataGridView)
                            cmth.Enabled = True
                        End If
                    Next
                End If
            Next
        ElseIf mode = 0 Then

            ' In locked mode, grids are made read-only rather than disabled, unlike the other
            ' controls.
            For Each c As Control In panelID.Controls
                If TypeOf c Is TableLayoutPanel Then
                    For Each cm As Control In c.Controls
                        If TypeOf cm Is TextBox Then
                            cm.Text = ""
                            cm.BackColor = SystemColors.Window
                            Dim cmth As TextBox = CType(cm, TextBox)
                            cmth.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                            cmth.ReadOnly = True


                        ElseIf TypeOf cm Is WaterMarkTextBox Then
                            cm.Text = ""
                            cm.BackColor = SystemColors.Window
                            Dim cmth As WaterMarkTextBox = CType(cm, WaterMarkTextBox)
                            cmth.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                            cmth.Enabled = False
                            cmth.ReadOnly = True


                        ElseIf TypeOf cm Is ComboBox Then
                            Dim cmth As ComboBox = CType(cm, ComboBox)
                            cmth.Enabled = False
                        ElseIf TypeOf cm Is DateTimePicker Then
                            Dim cmth As DateTimePicker = CType(cm, DateTimePicker)
                            cmth.Enabled = False
                        ElseIf TypeOf cm Is ListView Then
                            Dim cmth As ListView = CType(cm, ListView)
                            cmth.Enabled = False
                        ElseIf TypeOf cm Is RadioButton Then
                            Dim cmth As RadioButton = CType(cm, RadioButton)
                            cmth.Enabled = False
                        ElseIf TypeOf cm Is DataGridView Then
                            Dim cmth As DataGridView = CType(cm, DataGridView)
                            cmth.ReadOnly = True
                        End If
                    Next
                End If
            Next
        End If
    End Sub

#Region "ยกเลิกการรหยุด"

    ''' <summary>
    ''' The two radio buttons mirror each other. Checking "holiday" locks the time table, and
    ''' unchecking it checks the other button and unlocks the table.
    ''' </summary>
    Private Sub rbtWeekend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If rbtWeekend.Checked = True Then
            HolFlag = "1"
            rbtNotWeekend.Checked = False
            editTablelayout(tblTime, 0)

        ElseIf rbtWeekend.Checked = False Then
            HolFlag = "0"
            rbtNotWeekend.Checked = True
            editTablelayout(tblTime, 1)
        End If
    End Sub

    ''' <summary>
    ''' Checking "not holiday" unlocks the time table, and unchecking it checks the holiday button
    ''' and locks the table.
    ''' </summary>
    Private Sub rbtNotWeekend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If rbtNotWeekend.Checked = True Then
            HolFlag = "1"
            rbtWeekend.Checked = False
            editTablelayout(tblTime, 1)

        ElseIf rbtNotWeekend.Checked = False Then
            HolFlag = "0"
            rbtWeekend.Checked = True
            editTablelayout(tblTime, 0)
        End If

    End Sub

#End Region

#Region "ตารางวันหยุด"

    ''' <summary>
    ''' Acts as select-all for the day grid by writing the checkbox state into the first cell of
    ''' every row.
    ''' </summary>
    Private Sub cbxDayofweek_MouseCaptureChanged(sender As Object, e As EventArgs) Handles cbxDayofweek.MouseCaptureChanged
        If cbxDayofweek.Checked = True Then
            For Each row As DataGridViewRow In dgvDayofWeek.Rows
                row.Cells(0).Value = True
            Next
        Else
            For Each row As DataGridViewRow In dgvDayofWeek.Rows
                row.Cells(0).Value = False
            Next
        End If

    End Sub

#End Region

#Region "สถานที่"

    ''' <summary>
    ''' Same select-all behaviour for the location grid.
    ''' </summary>
    Private Sub cbxLocation_MouseCaptureChanged(sender As Object, e As EventArgs) Handles cbxLocation.MouseCaptureChanged

        If cbxLocation.Checked = True Then
            For Each row As DataGridViewRow In dgvLocation.Rows
                row.Cells(0).Value = True
            Next
        Else
            For Each row As DataGridViewRow In dgvLocation.Rows
                row.Cells(0).Value = False
            Next
        End If

    End Sub
#End Region

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSaveClick()
    End Sub

    ''' <summary>
    ''' Adds one unticked row per location: the name is shown and the id is kept so the save and
    ''' load code can match rows by id.
    ''' </summary>
    Private Sub load_location()
        Const SubID As Integer = 1
        Dim DbExecute As New BelsaVik.Database.DbExecute

        Dim dt As DataTable = DbExecute.GetRows(getLocationIDName)
        If dt Is Nothing Then
            If DbExecute.GetError <> "" Then
                ' A null table with no error text adds no rows and shows nothing.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "", "4") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            For Each dr As DataRow In dt.Rows
                dgvLocation.Rows.Add(False, dr("locationname").ToString, dr("locationid").ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Codes 0 to 6 run from Sunday to Saturday, the same numbering as .NET's DayOfWeek. The code,
    ''' not the name, is what gets stored.
    ''' </summary>
    Private Sub load_dayofweek()
        Const SubID As Integer = 2
        'วันอาทิตย์ วันจันทร์  วันอังคาร วันพุธ  วันพฤหัสบดี วันศุกร์  วันเสาร์

        Dim dt_dayofweek As New DataTable
        With dt_dayofweek
            .Columns.Add("dayofweek")
            ' The code column is the primary key, so adding a duplicate day code would throw.
            .Columns("dayofweek").Unique = True
            .PrimaryKey = New DataColumn() {.Columns("dayofweek")}
            .Columns.Add("THAI")
            .Columns.Add("ENG")

            .Rows.Add("0", "วันอาทิตย์", "Sunday")
            .Rows.Add("1", "วันจันทร์", "Monday")
            .Rows.Add("2", "วันอังคาร", "tuesday")
            .Rows.Add("3", "วันพุธ", "Wednesday")
            .Rows.Add("4", "วันพฤหัสบดี", "Thursday")
            .Rows.Add("5", "วันศุกร์", "Friday")
            .Rows.Add("6", "วันเสาร์", "Saturday")

        End With
        ' Only the exact culture "en" shows English names; any other setting shows the Thai ones.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            For Each dr As DataRow In dt_dayofweek.Rows
                dgvDayofWeek.Rows.Add(False, dr("ENG").ToString, dr("dayofweek").ToString)
            Next
        Else
            For Each dr As DataRow In dt_dayofweek.Rows
                dgvDayofWeek.Rows.Add(False, dr("THAI").ToString, dr("dayofweek").ToString)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: at least one day ticked, holiday or not chosen, then the return
    ''' hour filled in for a non-holiday. The first failure shows a warning and returns without
    ''' saving.
    ''' </summary>
    Private Sub btnSaveClick()

#Region "ตารางวันหยุด"

        'จำนวนข้อมูลในตารางวันหยุด
        Dim index_dayofWeek As New List(Of String)
        ' Commits the edit of the cell being changed, so a checkbox ticked just before clicking
        ' save is counted.
        dgvDayofWeek.EndEdit()
        If dgvDayofWeek.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvDayofWeek.Rows
                ' CBool of an empty cell value gives False, so rows never touched count as
                ' unticked.
                If CBool(row.Cells(0).Value) = True Then
                    index_dayofWeek.Add(row.Cells("hdayofweek").Value.ToString)
                End If
            Next
        End If
        dgvDayofWeek.Update()
        ' Only days are checked here; having no location ticked passes and just inserts nothing.
        If index_dayofWeek.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาป้อนข้อมูลวันที่ต้องการกำหนด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
#End Region

        If rbtWeekend.Checked = False And rbtNotWeekend.Checked = False Then
            MessageBox.Show(getMessage("โปรดระบุการเป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If rbtNotWeekend.Checked = True Then        'ถ้าเลือกวันไม่เป็นวันหยุด
            If txtJustReturnHour.Text = "" Then
                MessageBox.Show(getMessage("กรุณาป้อนข้อมูลให้ครบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtJustReturnHour.Select()
                Exit Sub
            End If
        End If

        If rbtNotWeekend.Checked = True Then        'ถ้าเลือกวันไม่เป็นวันหยุด

            ' TimeOfDay formats as hh:mm:ss, so 08:30:00 becomes "083000" once the colons are
            ' removed; a picker value with fractional seconds would also keep a decimal part.
            TimeOpen = Replace(dtptimeopen.Value.TimeOfDay.ToString, ":", "")
            If TimeOpen = "" Then
                dtptimeopen.Select()
                Exit Sub
            End If
            TimeClose = Replace(dtptimeclose.Value.TimeOfDay.ToString, ":", "")
            If TimeClose = "" Then
                dtptimeclose.Select()
                Exit Sub
            End If
            OpenReserveCheckout = Replace(dtpOpenReserveCheckout.Value.TimeOfDay.ToString, ":", "")
            If OpenReserveCheckout = "" Then
                dtpOpenReserveCheckout.Select()
                Exit Sub
            End If
            CloseReserveCheckout = Replace(dtpCloseReserveCheckout.Value.TimeOfDay.ToString, ":", "")
            If CloseReserveCheckout = "" Then
                dtpCloseReserveCheckout.Select()
                Exit Sub
            End If
            OpenReserveCheckIn = Replace(dtpOpenReserveCheckin.Value.TimeOfDay.ToString, ":", "")
            If OpenReserveCheckIn = "" Then
                dtpOpenReserveCheckin.Select()
                Exit Sub
            End If
            CloseReserveCheckIn = Replace(dtpCloseReserveCheckin.Value.TimeOfDay.ToString, ":", "")
            If CloseReserveCheckIn = "" Then
                dtpCloseReserveCheckin.Select()
                Exit Sub
            End If
            JustReturnedClose = Replace(dtpJustReturnclose.Value.TimeOfDay.ToString, ":", "")
            If JustReturnedClose = "" Then
                dtpJustReturnclose.Select()
                Exit Sub
            End If
            ' The earlier check guarantees the text is not empty here, so the field always takes
            ' the typed value.
            If txtJustReturnHour.Text <> "" Then
                JustReturnedHour = txtJustReturnHour.Text
            End If
            ' Sets the flag from the radio choice, replacing whatever the radio handlers stored.
            HolFlag = "0"

        Else

            ' A holiday stores zero times and a return hour of "0", whatever the pickers show.
            TimeOpen = "000000"
            TimeClose = "000000"
            OpenReserveCheckout = "000000"
            CloseReserveCheckout = "000000"
            OpenReserveCheckIn = "000000"
            CloseReserveCheckIn = "000000"
            JustReturnedClose = "000000"
            JustReturnedHour = "0"
            HolFlag = "1"

        End If


        ' Mode 2 returns OK without writing; mode 4 and any other value do nothing.
        Select Case mode
            Case 1
                addLocationPolicy()

            Case 3
                EditLocationPolicy()

            Case 2
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case 5
                addLocationPolicy()
        End Select
    End Sub


    ''' <summary>
    ''' Inserts one row for every pairing of a ticked location and a ticked day; for example, 2
    ''' locations and 3 days give 6 inserts, all using the same field values.
    ''' </summary>
    Public Sub addLocationPolicy()
        Try
            ' InsertLocationPolicy reports its own errors and returns normally, so a failed insert
            ' neither stops this loop nor changes the result set here.
            For Each rowlocation As DataGridViewRow In dgvLocation.Rows
                If CBool(rowlocation.Cells(0).Value) = True Then
                    For Each row As DataGridViewRow In dgvDayofWeek.Rows
                        If CBool(row.Cells(0).Value) = True Then
                            InsertLocationPolicy(rowlocation.Cells("hlocationid").Value.ToString, row.Cells("hdayofweek").Value.ToString)
                        End If
                    Next
                End If
            Next
            ' With ShowDialog, setting DialogResult closes the form; Retry in the catch below
            ' leaves that outcome to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' Inserts a single policy row keyed by the given location and day, taking all other columns
    ''' from the shared fields.
    ''' </summary>
    Sub InsertLocationPolicy(ByVal LocationID As String, ByVal dayofWeek As String)

        Try

            strSQL = "insert into lib_locationpolicy("
            strSQL &= " dayofweek, locationid, holflag, timeopen, timeclose,"
            strSQL &= " timeopenrcheckout, timeclosercheckout,"
            strSQL &= " timeopenrcheckin, timeclosercheckin,"
            strSQL &= " justreturnedhour, justreturnedclose)"

            strSQL &= " values( :dayofweek, :locationid, :holflag, :timeopen, :timeclose,"
            strSQL &= " :timeopenrcheckout, :timeclosercheckout,"
            strSQL &= " :timeopenrcheckin, :timeclosercheckin,"
            strSQL &= " :justreturnedhour, :justreturnedclose)"

            ' Every value is bound as a Varchar2 parameter rather than joined into the SQL text,
            ' so times go in as strings such as "083000".
            Dim sqlParam() As BelsaVik.Database.SQLParam = { _
                                                      New BelsaVik.Database.SQLParam(":dayofweek", dayofWeek, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":locationid", LocationID, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":holflag", HolFlag, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeopen", TimeOpen, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeclose", TimeClose, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeopenrcheckout", OpenReserveCheckout, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeclosercheckout", CloseReserveCheckout, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeopenrcheckin", OpenReserveCheckIn, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":timeclosercheckin", CloseReserveCheckIn, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":justreturnedhour", JustReturnedHour, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":justreturnedclose", JustReturnedClose, OracleDbType.Varchar2, 100)}

            Dim DbExecute As New BelsaVik.Database.DbExecute
            DbExecute.Execute(strSQL, sqlParam)

            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Updates only the row keyed by the location and day given to the constructor. The ticked grid
    ''' rows are ignored here, so changing the ticks in edit mode does not change which row is
    ''' written.
    ''' </summary>
    Sub EditLocationPolicy()
        Try

            strSQL = "update lib_locationpolicy set "
            strSQL &= " holflag = :holflag,"
            strSQL &= " timeopen = :timeopen,"
            strSQL &= " timeclose = :timeclose,"
            strSQL &= " timeopenrcheckout = :timeopenrcheckout,"
            strSQL &= " timeclosercheckout = :timeclosercheckout,"
            strSQL &= " timeopenrcheckin = :timeopenrcheckin,"
            strSQL &= " timeclosercheckin = :timeclosercheckin,"
            strSQL &= " justreturnedhour = :justreturnedhour,"
            strSQL &= " justreturnedclose = :justreturnedclose"
            strSQL &= " where dayofweek = :dayofweek"
            strSQL &= " and locationid = :locationid"

            Dim sqlParam() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":holflag", HolFlag, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeopen", TimeOpen, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeclose", TimeClose, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeopenrcheckout", OpenReserveCheckout, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeclosercheckout", CloseReserveCheckout, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeopenrcheckin", OpenReserveCheckIn, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":timeclosercheckin", CloseReserveCheckIn, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":justreturnedhour", JustReturnedHour, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":justreturnedclose", JustReturnedClose, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":dayofweek", dayofweek, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":locationid", LocationID, OracleDbType.Varchar2, 100)
            }

            Dim DbExecute As New BelsaVik.Database.DbExecute
            DbExecute.Execute(strSQL, sqlParam)

            ' On success it sets OK and also closes the form; on a database error it sets Retry.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = Windows.Forms.DialogResult.Retry
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the stored row for the constructor's location and day into the radio buttons, pickers
    ''' and return-hour box, then ticks the matching grid rows.
    ''' </summary>
    Sub CurrentLocationPolicy()
        Try

            strSQL = "select lp.dayofweek, lp.holflag, l.locationid,"
            strSQL &= " lp.timeopen, lp.timeclose,"
            strSQL &= " lp.timeopenrcheckout, lp.timeclosercheckout,"
            strSQL &= " lp.timeopenrcheckin, lp.timeclosercheckin,"
            strSQL &= " lp.justreturnedclose, lp.justreturnedhour"
            strSQL &= " from lib_locationpolicy lp, lib_location l"
            ' Joins to lib_location and keeps only locations whose status is '1', so a row for any
            ' other location status is not found.
            strSQL &= " where locationstatus = '1'"
            strSQL &= " and lp.locationid = :locationid"
            strSQL &= " and lp.dayofweek = :dayofweek"
            strSQL &= " and lp.locationid = l.locationid "
            strSQL &= " order by l.locationid "

            Dim sqlParam() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":locationid", LocationID, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":dayofweek", dayofweek, OracleDbType.Varchar2, 100)}

            Dim DbExecute As New BelsaVik.Database.DbExecute
            Dim dt As DataTable
            dt = DbExecute.GetRows(strSQL, sqlParam)
            If dt Is Nothing Then
                If DbExecute.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' Only the first row is used; if the table is empty, Rows(0) throws and the catch
                ' shows code 01.34.6.2.
                Dim dr As DataRow = dt.Rows(0)
                If Not IsDBNull(dr("holflag")) Then
                    HolFlag = dr("holflag").ToString
                Else
                    HolFlag = "0"
                End If

                ' Any value other than "1", including a null flag read as "0", selects the
                ' not-holiday button.
                If HolFlag = "1" Then
                    rbtWeekend.Checked = True
                    rbtNotWeekend.Checked = False
                Else
                    rbtWeekend.Checked = False
                    rbtNotWeekend.Checked = True
                End If

                ' Today's date is joined with the converted time, and VB converts the resulting
                ' string to a Date for the picker, so the text must parse under the current
                ' culture or the catch below runs.
                dtptimeopen.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeopen").ToString)
                dtptimeclose.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeclose").ToString)

                dtpOpenReserveCheckout.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeopenrcheckout").ToString)
                dtpCloseReserveCheckout.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeclosercheckout").ToString)

                dtpOpenReserveCheckin.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeopenrcheckin").ToString)
                dtpCloseReserveCheckin.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("timeclosercheckin").ToString)

                dtpJustReturnclose.Value = (Now.Date).ToShortDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("justreturnedclose").ToString)

                ' A null return hour leaves the box as editpanel left it, which is blank.
                If Not IsDBNull(dr("justreturnedhour")) Then
                    txtJustReturnHour.Text = dr("justreturnedhour").ToString
                End If

                ' Ticks only the rows that match the loaded key, on top of the unticked rows added
                ' by load_location.
                For Each row As DataGridViewRow In dgvLocation.Rows
                    If row.Cells("hlocationid").Value.ToString = LocationID Then
                        row.Cells(0).Value = True
                    End If
                Next

                For Each row As DataGridViewRow In dgvDayofWeek.Rows
                    If row.Cells("hdayofweek").Value.ToString = dayofweek Then
                        row.Cells(0).Value = True
                    End If
                Next

                dr = Nothing


            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
