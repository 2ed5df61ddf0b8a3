' Edits the weekly service times of lib_ddlocation entries. The constructor loads the active
' locations into dgvDDLocation, pre-checking the one passed in. It then builds seven day rows and
' fills each one's times from lib_ddservicedate for that location. Clicking the edit-time cell
' opens FrmDDSDTimes, and its result is written back to the current day row or to several day
' rows. Saving collects the checked locations and every day's times and replaces the stored rows
' inside one transaction. The dialog returns OK only when that transaction commits.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmDDSD
    Inherits BelsaVik._inheritForm
    Private Const formid As Integer = 112
    Private strSQL As String = ""
    ''' <summary>
    ''' Location given to the constructor; it pre-checks the matching grid row and is the filter for
    ''' the times query.
    ''' </summary>
    Dim ddlocationid As String
    ''' <summary>
    ''' Rebuilt on every save from the checked rows of dgvDDLocation.
    ''' </summary>
    Dim ddlocationidLst As List(Of String)
    ''' <summary>
    ''' One row per weekday numbered 0 (Sunday) to 6, with a "times" column that Load_ddTime fills.
    ''' </summary>
    Dim dtday As DataTable
    Dim dtddtimes As DataTable
    ''' <summary>
    ''' The load order matters: Load_ddTime merges its query result into dtday, so Load_dtDay must
    ''' run first.
    ''' </summary>
    Public Sub New(Optional ByVal locid As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If locid <> "" Then
            ddlocationid = locid
        End If
        Call Load_DDLocation()
        Call Load_dtDay()
        Call Load_ddTime()
    End Sub

    Private Sub dgvDDtimes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDDtimes.CellClick
        ' Clicks on the header row or row-header column carry index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        Dim dayofweek As String = ""
        Dim colName As String
        Dim DDSDForm As FrmDDSDTimes
        Dim timesList As List(Of String) = New List(Of String)
        dayofweek = dgvDDtimes.CurrentRow.Cells("coldayofweek").Value.ToString
        If dgvDDtimes.CurrentRow.Cells("coltimes").Value.ToString <> "" Then
            ' The cell text such as "08:00, 13:30" has its spaces removed and is split on commas,
            ' giving {"08:00", "13:30"} for the times dialog.
            timesList = Replace(dgvDDtimes.CurrentRow.Cells("coltimes").Value.ToString, " ", "").Split(","c).ToList
        End If
        colName = dgvDDtimes.Columns(e.ColumnIndex).Name
        ' Only the edit-time column opens the times dialog; the other columns do nothing on click.
        Select Case colName
            Case dgvDDtimes.Columns("coledittime").Name
                DDSDForm = New FrmDDSDTimes(OpenMode.New_Record, ddlocationid, dayofweek, timesList)
                If DDSDForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' When the dialog returns a list of days, the chosen times are copied to every
                    ' grid row whose coldayofweek text is in that list. Otherwise only the clicked
                    ' row changes.
                    If DDSDForm.dayofweek.Count > 0 Then
                        Dim selectday As List(Of String) = New List(Of String)
                        selectday = DDSDForm.dayofweek
                        For Each row As DataGridViewRow In dgvDDtimes.Rows
                            If selectday.Contains(row.Cells("coldayofweek").Value.ToString) Then
                                row.Cells("coltimes").Value = String.Join(", ", DDSDForm.svtimes.ToArray)
                            End If
                        Next
                    Else
                        dgvDDtimes.CurrentRow.Cells("coltimes").Value = String.Join(", ", DDSDForm.svtimes.ToArray)
                    End If
                End If
        End Select
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ddlocationidLst = New List(Of String)
        For Each row As DataGridViewRow In dgvDDLocation.Rows
            ' The checkbox values were added as the strings "True" or "False", which CBool
            ' converts back to Boolean.
            If CBool(row.Cells("colloccheck").Value) Then
                ddlocationidLst.Add(row.Cells("colddlocationid").Value.ToString)
            End If
        Next
        Dim svtimes As New DataTable
        svtimes.Columns.Add("dayofweek")
        svtimes.Columns.Add("time")
        For Each row As DataGridViewRow In dgvDDtimes.Rows
            If row.Cells("coltimes").Value.ToString <> "" Then
                Dim svtime As List(Of String) = New List(Of String)
                ' Each day's cell text becomes one row per time, so a cell holding "08:00, 13:30"
                ' yields two rows for that day.
                svtime = Replace(row.Cells("coltimes").Value.ToString, " ", "").Split(","c).ToList
                For Each svt As String In svtime
                    ' The stored format drops the colon and appends seconds, so "08:00" becomes
                    ' "080000".
                    svtimes.Rows.Add(row.Cells("coldayofweek").Value.ToString, Replace(svt, ":", "") & "00")
                Next
            End If
        Next
        ' Setting DialogResult closes the modal form. If the save fails, the form stays open with
        ' its edits intact.
        If TransacAddDDSDRule(ddlocationidLst, svtimes) Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Load_dtDay()
        dtday = New DataTable
        dtday.Columns.Add("DDSDAYOFWEEK", GetType(Integer))
        dtday.Columns.Add("DDSDAYOFWEEKNAME")
        dtday.Columns.Add("times")
        ' English names are used only when SysCulture is "en"; any other culture gets the Thai
        ' names. The numbers 0 to 6 are the same in both cases.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            dtday.Rows.Add(0, "Sunday")
            dtday.Rows.Add(1, "Monday")
            dtday.Rows.Add(2, "Tuesday")
            dtday.Rows.Add(3, "Wednesday")
            dtday.Rows.Add(4, "Thursday")
            dtday.Rows.Add(5, "Friday")
            dtday.Rows.Add(6, "Saturday")
        Else
            dtday.Rows.Add(0, "วันอาทิตย์")
            dtday.Rows.Add(1, "วันจันทร์")
            dtday.Rows.Add(2, "วันอังคาร")
            dtday.Rows.Add(3, "วันพุธ")
            dtday.Rows.Add(4, "วันพฤหัสบดี")
            dtday.Rows.Add(5, "วันศุกร์")
            dtday.Rows.Add(6, "วันเสาร์")
        End If
    End Sub

    Private Sub Load_DDLocation()
        Dim ddlocchecked As Boolean = False
        dgvDDLocation.Rows.Clear()
        Try
            Dim dt As New DataTable
            ' Location 0 is excluded, and only locations whose status is '1' are listed, sorted by
            ' name.
            strSQL = "select *  from lib_ddlocation where ddlocationid <> 0 and ddlocationstatus = :status order by ddlocationname"
            Dim _param() As SQLParam = {New SQLParam(":status", "1", OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            dt = db.GetRows(strSQL, _param)
            ' DbExecute reports failures through GetError instead of throwing, so an empty grid
            ' with this message means the query failed.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, 1, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With dt
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Comparison is by string. Only the row whose id equals the constructor's
                    ' location starts checked, and none does when no location was given.
                    If dt.Rows(i)("ddlocationid").ToString = ddlocationid Then
                        ddlocchecked = True
                    Else
                        ddlocchecked = False
                    End If
                    dgvDDLocation.Rows.Add(CStr(ddlocchecked), .Rows(i)("ddlocationname").ToString, .Rows(i)("ddlocationid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, 1, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_ddTime()
        dtddtimes = New DataTable
        Try
            ' For each weekday, stored "HHMMSS" values are cut to "HH:MM" and joined with ", ".
            ' For example, "080000" and "133000" become "08:00, 13:30".
            strSQL = " select   ddsdayofweek, listagg(substr(ddstime,1,2)||':'|| substr(ddstime,3,2) ,', ') within group (order by ddsdayofweek) as times"
            strSQL &= " from   lib_ddservicedate"
            strSQL &= " where ddlocationid = :ddlocationid"
            strSQL &= " group by ddsdayofweek"

            Dim _param() As SQLParam = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            dtddtimes = db.GetRows(strSQL, _param)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, 2, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If dtddtimes.Rows.Count > 0 Then
                For Each rd As DataRow In dtday.Rows
                    ' The day number is matched against the query result, and a day with stored
                    ' times copies them into dtday.
                    Dim row As DataRow() = dtddtimes.Select("DDSDAYOFWEEK = '" & rd("DDSDAYOFWEEK").ToString & "'")
                    If row.Length > 0 Then
                        rd("times") = row(0)("times")
                    End If
                Next
            End If

            With dtday
                For i As Integer = 0 To dtday.Rows.Count - 1
                    ' Days without stored rows keep a null "times" value, which ToString shows as
                    ' an empty cell.
                    dgvDDtimes.Rows.Add(CStr(False), .Rows(i)("DDSDAYOFWEEKNAME").ToString, .Rows(i)("times").ToString,
                                        .Rows(i)("DDSDAYOFWEEK").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, 2, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after every delete and insert has been committed. Any failure rolls the
    ''' whole batch back and returns False.
    ''' </summary>
    Private Function TransacAddDDSDRule(ByVal ddlocationid As List(Of String), ByVal dtsvtime As DataTable) As Boolean
        Dim flag As Boolean = False
        Dim chkAction As Integer = 3
        Dim datenow As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True)
        Dim dtTimeStr() As String = datenow.Split(" "c)
        Dim db As DbExecute = New DbExecute
        With db
            Dim cnn As OracleConnection = Nothing
            If .OpenConn(cnn) Then
                Dim objCmd As OracleCommand = db.Conn.CreateCommand
                Dim objTrans As OracleTransaction = db.Conn.BeginTransaction
                objCmd.Transaction = objTrans
                Try
                    ' Every checked location first has its rows removed for each day that appears
                    ' in dtsvtime. A day left empty in the grid produces no dtsvtime rows, so its
                    ' stored times are not deleted here. A day with several times repeats the same
                    ' delete once per time.
                    For Each locid As String In ddlocationid
                        For Each tm As DataRow In dtsvtime.Rows
                            strSQL = "delete from lib_ddservicedate where ddlocationid = :ddlocationid and ddsdayofweek = :dayofweek "
                            objCmd.CommandText = strSQL
                            objCmd.Parameters.Clear()
                            objCmd.Parameters.Add(":ddlocationid", locid)
                            objCmd.Parameters.Add(":ddsdayofweek", CInt(tm("dayofweek")))
                            objCmd.ExecuteNonQuery()
                        Next
                    Next

                    ' The inserts run only after all deletes, so the new times of a day are not
                    ' removed by a later delete for that same day.
                    For Each locid As String In ddlocationid
                        For Each tm As DataRow In dtsvtime.Rows
                            If tm("time").ToString <> "" Then
                                strSQL = "insert into lib_ddservicedate (ddlocationid, ddsdayofweek, ddstime) values (:locid, :ddsdayofweek, :ddstime)"
                                objCmd.CommandText = strSQL
                                objCmd.Parameters.Clear()
                                ' A location id that CInt cannot convert throws here and sends
                                ' control to the rollback.
                                objCmd.Parameters.Add(":locid", CInt(locid))
                                objCmd.Parameters.Add(":ddsdayofweek", CInt(tm("dayofweek")))
                                objCmd.Parameters.Add(":ddstime", tm("time").ToString)
                                objCmd.ExecuteNonQuery()
                            End If
                        Next
                    Next

                    objTrans.Commit()
                    flag = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, chkAction, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    flag = False
                    ' The rollback leaves every selected location as it was before the save,
                    ' including locations processed before the failure.
                    objTrans.Rollback()
                Finally
                    db.CloseConn(Nothing)
                End Try
            Else
                ' Reached when the connection cannot be opened; no statements run and the function
                ' returns False.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, chkAction, "2") + vbNewLine + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
            End If
        End With
        Return flag
    End Function
End Class
