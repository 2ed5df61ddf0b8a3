' A dialog for editing the service times of one weekday, for one or more locations. The
' constructors tick the checkbox for the given day and fill the grid with the given times. Times
' are then added through the picker as unique, sorted HH:mm rows, and removed through the delete
' column. Save gathers the grid times and ticked days into the public svtimes and dayofweek lists.
' In New_Record mode it only returns OK so the caller can read those lists; in Edit_Record mode it
' also rewrites lib_ddservicedate, then removes the opening day if it was unticked.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Public Class FrmDDSDTimes
    ''' <summary>
    ''' Used as the second part of the "01.formid.pro.step" code shown in every error message box.
    ''' </summary>
    Private formid As Integer = 113
    Dim DbExecute As DbExecute
    ''' <summary>
    ''' Every location id in this list gets the same day and time rules when an edit is saved.
    ''' </summary>
    Dim ddlocationid As List(Of String)
    ''' <summary>
    ''' Public so the caller can read the ticked days after the dialog returns OK; btnSave rebuilds
    ''' it.
    ''' </summary>
    Public dayofweek As List(Of String)
    Public svtimes As List(Of String)
    Private Mode As OpenMode
    ''' <summary>
    ''' The day the dialog was opened with; after an edit it is compared with the ticked days to
    ''' delete that day's old rows if it was unticked.
    ''' </summary>
    Private cDayofweek As String

    'Set default value
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Overload for a single location, which is wrapped in a one-item list so the save code can
    ''' loop over lists in every case.
    ''' </summary>
    Public Sub New(ByVal _mode As OpenMode, ByVal ddlocationid As String, ByVal dayofweek As String, ByVal svtimes As List(Of String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Mode = _mode

        Me.ddlocationid = New List(Of String)
        Me.ddlocationid.Add(ddlocationid)

        Me.dayofweek = New List(Of String)
        Me.dayofweek.Add(dayofweek)
        cDayofweek = dayofweek

        ' Only "0" to "6" tick a box; any other value leaves every day unticked.
        Select Case dayofweek
            Case "0"
                chkD0.Checked = True
            Case "1"
                chkD1.Checked = True
            Case "2"
                chkD2.Checked = True
            Case "3"
                chkD3.Checked = True
            Case "4"
                chkD4.Checked = True
            Case "5"
                chkD5.Checked = True
            Case "6"
                chkD6.Checked = True
        End Select

        ' Grid rows are copied from the caller's list; btnSave assigns a new list, so the caller's
        ' original list is not changed.
        Me.svtimes = svtimes
        For Each svtime As String In svtimes
            dgvtimes.Rows.Add(svtime)
        Next
    End Sub

    ''' <summary>
    ''' Overload for several locations. The caller's list object itself is kept, so each id in it is
    ''' written on save.
    ''' </summary>
    Public Sub New(ByVal _mode As OpenMode, ByVal ddlocationid As List(Of String), ByVal dayofweek As String, ByVal svtimes As List(Of String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Mode = _mode

        Me.ddlocationid = New List(Of String)
        Me.ddlocationid = ddlocationid

        Me.dayofweek = New List(Of String)
        Me.dayofweek.Add(dayofweek)
        cDayofweek = dayofweek

        Select Case dayofweek
            Case "0"
                chkD0.Checked = True
            Case "1"
                chkD1.Checked = True
            Case "2"
                chkD2.Checked = True
            Case "3"
                chkD3.Checked = True
            Case "4"
                chkD4.Checked = True
            Case "5"
                chkD5.Checked = True
            Case "6"
                chkD6.Checked = True
        End Select

        Me.svtimes = svtimes
        For Each svtime As String In svtimes
            dgvtimes.Rows.Add(svtime)
        Next
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        'check ไม่ให้มีเวลาซ้ำ
        Dim svtimes As New List(Of String)
        ' Collects the times already in the grid so a duplicate is not added.
        For Each drv As DataGridViewRow In dgvtimes.Rows
            If svtimes.Contains(drv.Cells("coltime").Value.ToString) = False Then
                svtimes.Add(drv.Cells("coltime").Value.ToString)
            End If
        Next

        dgvtimes.EndEdit()

        'check ไม่ให้มีเวลาซ้ำ
        Dim newstime = dtptime.Value.ToString("HH:mm")
        If svtimes.Contains(newstime) = False Then
            dgvtimes.Rows.Add(dtptime.Value.ToString("HH:mm"))
        End If
        ' The values are zero-padded HH:mm strings, so text order matches time order, for example
        ' "09:30" before "14:00".
        dgvtimes.Sort(coltime, System.ComponentModel.ListSortDirection.Ascending)
        dgvtimes.Refresh()
    End Sub

    'ปุ่มบันทึก
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        'เวลาบริการ
        svtimes = New List(Of String)
        For Each drv As DataGridViewRow In dgvtimes.Rows
            svtimes.Add(drv.Cells("coltime").Value.ToString)
        Next

        'วัน
        dayofweek = New List(Of String)
        ' Days are collected in order from "0" to "6", one entry per ticked box.
        If chkD0.Checked = True Then dayofweek.Add("0")
        If chkD1.Checked = True Then dayofweek.Add("1")
        If chkD2.Checked = True Then dayofweek.Add("2")
        If chkD3.Checked = True Then dayofweek.Add("3")
        If chkD4.Checked = True Then dayofweek.Add("4")
        If chkD5.Checked = True Then dayofweek.Add("5")
        If chkD6.Checked = True Then dayofweek.Add("6")

        ' No database work here; the caller reads svtimes and dayofweek after OK.
        If Mode = OpenMode.New_Record Then
            'ส่งค่ากลับไป แล้วไปlog เอา

        ElseIf Mode = OpenMode.Edit_Record Then
            'รู้ค่าเดิม ตรวจเทียบค่ากลับที่รับมา แล้ว log ใหม่
            Dim dt As New DataTable
            dt.Columns.Add("dayofweek")
            dt.Columns.Add("time")

            ' With no times, each day gets one row with an empty time. Step 1 still deletes that
            ' day's rows, while step 2 inserts nothing, which clears the day.
            If svtimes.Count = 0 Then
                For Each dow As String In dayofweek
                    dt.Rows.Add(dow, "")
                Next
            Else
                For Each time As String In svtimes
                    For Each dow As String In dayofweek
                        ' Each time is paired with each day, so 2 times and 3 days give 6 rows.
                        ' "08:30" is stored as "083000" (HHmmss).
                        dt.Rows.Add(dow, Replace(time, ":", "") + "00")
                    Next
                Next
            End If

            'บันทึก DB
            If TransacAddDDSDRule(ddlocationid, dt) = False Then Exit Sub

            ' Runs only after the add succeeded and in its own transaction. Its result is not
            ' checked, so a failure here leaves the added rows committed.
            If dayofweek.Contains(cDayofweek) = False Then
                TransacDeleteDDSDRule(ddlocationid, cDayofweek)
            End If

        End If

        ' Reached only when no save failed; an Exit Sub above keeps the dialog open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    'เพิ่มเมื่อกด กดEnter ในdtptime
    Private Sub dtptime_KeyUp(sender As Object, e As KeyEventArgs) Handles dtptime.KeyUp
        ' Enter in the time picker adds its time as if btnAdd were clicked.
        If e.KeyCode = Keys.Enter Then btnAdd_Click(Nothing, EventArgs.Empty)
    End Sub

    'ตั้งค่าปุ่มลบ
    Private Sub dgvtimes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtimes.CellClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = -1 Then Exit Sub

        ' Only clicks in the coldel column remove a row; CurrentRow is the clicked row.
        Select Case dgvtimes.Columns(e.ColumnIndex).Name
            Case dgvtimes.Columns("coldel").Name
                dgvtimes.Rows.Remove(dgvtimes.CurrentRow)
        End Select

    End Sub

    ''' <summary>
    ''' Replaces the rows for each location and day in one transaction: step 1 deletes, step 2
    ''' inserts, and any exception rolls back both. Returns True only after a commit.
    ''' </summary>
    Private Function TransacAddDDSDRule(List_ddsdrule_locationid As List(Of String), dtsvtime As DataTable) As Boolean
        'is sucess?
        TransacAddDDSDRule = False

        Dim pro As Integer = 1
        Dim sql As String
        Dim ServerDateTime As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        'open connection database
        Dim DbExecute As New DbExecute
        With DbExecute
            Dim conn As OracleConnection = Nothing
            If .OpenConn(conn) Then

                Dim com = DbExecute.Conn.CreateCommand()
                Dim _Tran = DbExecute.Conn.BeginTransaction()
                com.Transaction = _Tran
                Try
                    'STEP 1 ลบข้อมูลที่เคยมีในตารางก่อน
                    sql = "delete from lib_ddservicedate where ddlocationid = :ddlocationid and ddsdayofweek = :dayofweek "
                    com.CommandText = sql
                    ' The delete runs once per table row, so a day with several times is deleted
                    ' repeatedly. Later runs find nothing left to remove.
                    For Each ddlocationid As String In List_ddsdrule_locationid
                        For Each svtime As DataRow In dtsvtime.Rows
                            com.Parameters.Clear()
                            com.Parameters.Add(":ddlocationid", ddlocationid)
                            com.Parameters.Add(":ddsdayofweek", CInt(svtime("dayofweek")))
                            com.ExecuteNonQuery()
                        Next
                    Next

                    'STEP 2 บันทึก ddservicedate (เวลาบริการ)
                    sql = "insert into lib_ddservicedate (ddlocationid, ddsdayofweek, ddstime) values (:locid, :ddsdayofweek, :ddstime)"
                    com.CommandText = sql
                    For Each loc As String In List_ddsdrule_locationid
                        For Each xtime As DataRow In dtsvtime.Rows
                            ' Skips the empty-time rows built when the grid has no times; those
                            ' rows exist only to drive the delete.
                            If xtime("time").ToString() <> "" Then
                                com.Parameters.Clear()
                                ' The location id is converted to an integer, so a non-numeric id
                                ' throws and the whole transaction rolls back.
                                com.Parameters.Add(":locid", CInt(loc))
                                com.Parameters.Add(":ddsdayofweek", CInt(xtime("dayofweek")))
                                com.Parameters.Add(":ddstime", xtime("time").ToString())
                                com.ExecuteNonQuery()
                            End If
                        Next
                    Next

                    ' Commits only after every delete and insert has run.
                    _Tran.Commit()
                    TransacAddDDSDRule = True
                Catch ex As Exception
                    _Tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, pro, "1") + vbNewLine + ex.Message,
                                            "",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Warning)

                    TransacAddDDSDRule = False
                Finally
                    ' Closes the connection on success and on failure alike.
                    DbExecute.CloseConn(Nothing)
                End Try
            Else
                ' The connection could not be opened; step code "2" tells this apart from a failed
                ' statement ("1").
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, pro, "2") + vbNewLine + DbExecute.GetError,
                                        "",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Deletes one day's rows for every location in a single transaction, rolling back on any
    ''' exception. Returns True only after a commit.
    ''' </summary>
    Private Function TransacDeleteDDSDRule(List_ddsdrule_locationid As List(Of String), dayofweek As String) As Boolean
        'is sucess?
        TransacDeleteDDSDRule = False

        Dim pro As Integer = 2
        Dim sql As String
        Dim ServerDateTime As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        'open connection database
        Dim DbExecute As New DbExecute
        With DbExecute
            Dim conn As OracleConnection = Nothing
            If .OpenConn(conn) Then
                Dim com = DbExecute.Conn.CreateCommand()
                Dim _Tran = DbExecute.Conn.BeginTransaction()
                com.Transaction = _Tran
                Try
                    'ลบข้อมูลที่เคยมีในตารางก่อน
                    sql = "delete from lib_ddservicedate where ddlocationid = :ddlocationid and ddsdayofweek = :dayofweek "
                    com.CommandText = sql
                    For Each ddlocationid As String In List_ddsdrule_locationid
                        com.Parameters.Clear()
                        com.Parameters.Add(":ddlocationid", ddlocationid)
                        ' Passed as the original string, unlike the add function, which converts
                        ' the day to an integer.
                        com.Parameters.Add(":ddsdayofweek", dayofweek)
                        com.ExecuteNonQuery()
                    Next

                    _Tran.Commit()
                    TransacDeleteDDSDRule = True
                Catch ex As Exception
                    _Tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, pro, "1") + vbNewLine + ex.Message,
                                            "",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Warning)

                    TransacDeleteDDSDRule = False
                Finally
                    DbExecute.CloseConn(Nothing)
                End Try
            Else
                ' The connection could not be opened, so nothing was deleted.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, pro, "2") + vbNewLine + DbExecute.GetError,
                                        "",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                Return False
            End If
        End With
    End Function

End Class
