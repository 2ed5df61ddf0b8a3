' Edits one location's settings from a modal dialog and saves them to Oracle: its lost-day count,
' its receipt print type, a self-check flag and the other locations it accepts returns from.
' Refresh calls currentLocation, which fills the controls and then Load_ReturnLocation, which
' fills the grid and records the stored return sources in BefLoc. On save, UpdatePolicy compares
' the grid's checked ids with BefLoc through Except. It then writes only the difference, together
' with the location fields, in one transaction. Errors are shown as codes of the form
' 01.FormID.place.step followed by the database message.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class FrmAddLocationSetting
    Private Const FormID As Integer = 171
    ''' <summary>
    ''' Id of the location being edited, set once by the constructor and used as the key in every
    ''' query and write.
    ''' </summary>
    Private locationid As String
#Region "Dim"
    ''' <summary>
    ''' Shared scratch text for SQL statements, overwritten by each method that builds a query.
    ''' </summary>
    Dim strSQL As String

    ''' <summary>
    ''' Return sources already stored for this location, filled by Load_ReturnLocation. It starts as
    ''' an empty list so Except still works if the grid was never loaded; in that case nothing is
    ''' deleted.
    ''' </summary>
    Private BefLoc As New List(Of String)
    Private AftLoc As List(Of String)
    Private DelLoc As List(Of String)
    Private IstLoc As List(Of String)
#End Region

    Public Sub New(ByVal locationid As String)
        InitializeComponent()
        Me.locationid = locationid
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        currentLocation(locationid)
    End Sub

    ''' <summary>
    ''' Looks up a parameter value for a location, matching the key case-insensitively. On a
    ''' database error it shows the message but still returns whatever GetResult gave.
    ''' </summary>
    Private Function getLocationParameter(ByVal keyname As String, ByVal locationid As String) As String
        Dim _dbExecute As DbExecute
        Dim sqlString As String
        Dim results As String

        sqlString = "select value from lib_locationparameter"
        sqlString &= " WHERE lower(key) = lower(:keyname) and locationid = :locationid"
        _dbExecute = New DbExecute
        results = _dbExecute.GetResult(sqlString, New SQLParam() {New SQLParam(":keyname", keyname, OracleDbType.Varchar2, 100), New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
        If _dbExecute.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 0, 0) _
                                      & vbNewLine & _dbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return results
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim results As Boolean

        results = UpdatePolicy()
        ' Setting DialogResult closes a form shown with ShowDialog, so a failed save leaves the
        ' dialog open with the user's input intact.
        If results = True Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Filters typed keys for the lost-day box: control characters (0–31, which includes
    ''' backspace), comma, period, digits and 127 pass through.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLostDay.KeyPress
        Dim intKey As Integer
        intKey = Asc(e.KeyChar)

        'Allow = 0 - 31,44,46,48 - 57,127
        If (intKey >= 0 AndAlso intKey <= 31) Then 'Allow control 0 - 31
            'Allow
        ElseIf (intKey = 44) Then 'Allow ,
            'Allow
        ElseIf (intKey = 46) Then 'Allow .
            'Allow
        ElseIf (intKey >= 48 AndAlso intKey <= 57) Then 'Allow number
            'Allow
        ElseIf (intKey = 127) Then 'Allow del
            'Allow
        Else
            ' Marking the event handled stops the character from reaching the text box.
            e.Handled = True
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the check cell (column 0) of every grid row to match the select-all box.
    ''' </summary>
    Private Sub chkLocation_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocation.CheckedChanged
        If chkLocation.Checked Then
            For Each dr As DataGridViewRow In dgvLocation.Rows
                dr.Cells(0).Value = True
            Next
        Else
            For Each dr As DataGridViewRow In dgvLocation.Rows
                dr.Cells(0).Value = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the whole form in one transaction and returns True only after commit. If OpenConn
    ''' fails, nothing runs and False is returned. Example: BefLoc {A,B} and checked {B,C} give
    ''' DelLoc {A} and IstLoc {C}, so B is left untouched.
    ''' </summary>
    Public Function UpdatePolicy() As Boolean
        Dim results As Boolean = False
        AftLoc = New List(Of String)

        AftLoc = checkSelectedLoc(dgvLocation)

        DelLoc = Except(BefLoc, AftLoc)
        IstLoc = Except(AftLoc, BefLoc)

        ' Same mapping that currentLocation reads back: A4 is 1, slip is 2 and no print is 0.
        Dim PrintType As Byte = 0
        If rbA4.Checked = True Then
            PrintType = 1
        ElseIf rbtSlip.Checked = True Then
            PrintType = 2
        Else
            PrintType = 0
        End If

        Dim sqlDbExec As New DbExecute
        Dim dbc As DbExecute, com As OracleCommand, trans As OracleTransaction
        dbc = sqlDbExec
        With dbc
            If .OpenConn() Then
                com = sqlDbExec.Conn.CreateCommand()
                trans = sqlDbExec.Conn.BeginTransaction()
                com.Transaction = trans
                ' Every statement below shares trans, so a failure in any step rolls back the
                ' location update, the inserts and the deletes together.
                Try
                    'save lostday & PRINTRECIEVETYPE to lib_location
                    strSQL = "update lib_location set"
                    strSQL &= " lostday = :lostday, "
                    strSQL &= " printrecievetype = :printrecievetype"
                    strSQL &= " where locationid = :locationid"

                    com.Parameters.Clear()
                    com.Parameters.Add(":lostday", cleanstr(txtLostDay.Text))
                    com.Parameters.Add(":printrecievetype", PrintType)
                    com.Parameters.Add(":locationid", locationid)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                    '
                    'save lib_returnpolicy
                    strSQL = "  insert into lib_returnpolicy( locationid, returnfrom)"
                    strSQL &= " select :locationid, :returnfrom from dual"
                    strSQL &= " where not exists(select 1 from lib_returnpolicy where locationid = :locationid1 and returnfrom = :returnfrom2)"

                    For Each ls As String In IstLoc
                        com.Parameters.Clear()
                        com.Parameters.Add(":locationid", locationid)
                        com.Parameters.Add(":returnfrom", ls)

                        com.Parameters.Add(":locationid1", locationid)
                        com.Parameters.Add(":returnfrom1", ls)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next

                    strSQL = " delete from lib_returnpolicy "
                    strSQL &= " where locationid = :locationid"
                    strSQL &= " and returnfrom = :returnfrom"

                    For Each ls As String In DelLoc
                        com.Parameters.Clear()
                        com.Parameters.Add(":locationid", locationid)
                        com.Parameters.Add(":returnfrom", ls)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next

                    ' Upserts the useselfcheck row for this location. A new row gets keyid as the
                    ' current maximum plus one, or 1 on an empty table. The text "True"/"False"
                    ' stored here is what currentLocation later parses with CBool.
                    strSQL = " merge into lib_locationparameter m using dual "
                    strSQL &= " on (m.key = 'useselfcheck' and m.locationid = :locationid)"
                    strSQL &= " when matched then update set value = :upvalue"
                    strSQL &= " when not matched then insert (keyid , key, value , locationid)"
                    strSQL &= " values((select nvl(max(keyid),0)+1 from lib_locationparameter), 'useselfcheck',:insvalue,:inslocationid)"


                    com.Parameters.Clear()
                    com.Parameters.Add(":locationid", locationid)
                    com.Parameters.Add(":upvalue", If(rbtuseselfcheck.Checked = True, "True", "False"))
                    com.Parameters.Add(":insvalue", If(rbtuseselfcheck.Checked = True, "True", "False"))
                    com.Parameters.Add(":inslocationid", locationid)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()

                    trans.Commit()
                    results = True
                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") _
                                 & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    results = False
                Finally
                    .CloseConn()
                End Try
            End If
        End With
        Return results
    End Function

    ''' <summary>
    ''' Returns the items of fList that are absent from lList, keeping fList's order and any
    ''' duplicates it has. An empty fList gives an empty list.
    ''' </summary>
    Public Function Except(ByVal fList As List(Of String), ByVal lList As List(Of String)) As List(Of String)
        Dim results As New List(Of String)
        Dim ls As String

        For Each ls In fList
            If Not lList.Contains(ls) Then results.Add(ls)
        Next
        Return results
    End Function

    ''' <summary>
    ''' Collects the ids of checked rows. The "collocationid" column is read by name, and a cell
    ''' holding Nothing counts as unchecked through CBool.
    ''' </summary>
    Private Function checkSelectedLoc(ByVal dgv As DataGridView) As List(Of String)
        Dim ls As New List(Of String)

        ' Commits a pending edit in the current cell; otherwise a checkbox the user just clicked
        ' would still read its old value.
        dgv.EndEdit()

        If dgv.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgv.Rows
                If CBool(row.Cells(0).Value) Then
                    ls.Add(row.Cells("collocationid").Value.ToString)
                End If
            Next
        End If

        dgv.Update()

        Return ls
    End Function

    ''' <summary>
    ''' Lists active locations, localized by the SysCulture setting, as checkable grid rows. Rows
    ''' are ticked when they already appear in this location's lib_returnpolicy entries, and BefLoc
    ''' is rebuilt to hold exactly those ids.
    ''' </summary>
    Private Sub Load_ReturnLocation()
        Dim intCodeAtPlace As Integer = 2

        ' Clears rows and BefLoc first so a repeated Refresh does not append duplicates or keep
        ' stale sources.
        dgvLocation.Rows.Clear()

        BefLoc = New List(Of String)

        Try
            strSQL = "select locationid , locationinitial,"
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " locationnameeng as locationname"
            Else
                strSQL &= " locationnamethai as locationname "
            End If

            strSQL &= " from lib_location"
            strSQL &= " where locationstatus = '1' and locationid <> 99"
            strSQL &= " order by locationid"

            Dim dbe As New DbExecute
            Dim dt As DataTable = dbe.GetRows(strSQL)
            If dt Is Nothing Then
                If dbe.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, intCodeAtPlace, "1") & vbNewLine & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            Dim locationList As New List(Of String)

            ' With an empty locationid the stored sources are skipped, so every row starts
            ' unchecked and BefLoc stays empty.
            If locationid <> "" Then
                strSQL = "select returnfrom from lib_returnpolicy where locationid = :locationid"

                Dim dt1 As DataTable = dbe.GetRows(strSQL, New SQLParam() {New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
                If dt1 Is Nothing Then
                    If dbe.GetError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, intCodeAtPlace, "2") & vbNewLine & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    For Each dr As DataRow In dt1.Rows
                        locationList.Add(dr("RETURNFROM").ToString)
                    Next
                End If
            End If

            For Each dr As DataRow In dt.Rows
                Dim detail As Boolean = False
                If locationList.Contains(dr("locationid").ToString) Then
                    BefLoc.Add(dr("locationid").ToString)
                    detail = True
                Else
                    detail = False
                End If
                ' Row cells are the checked flag, the initial and name joined with a space, and
                ' the id, in that order.
                dgvLocation.Rows.Add(New Object() {detail, dr("locationinitial").ToString _
                                                   & " " & dr("locationname").ToString _
                                                   , dr("locationid").ToString})
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, intCodeAtPlace, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the name, lost-day and print-type controls from the location row, then loads the grid.
    ''' The self-check radios are set in a separate block, so they are still set when the first
    ''' block fails or finds no row.
    ''' </summary>
    Public Sub currentLocation(ByVal locationid As String)
        Try
            strSQL = "select * from lib_location"
            strSQL &= " where locationid = :locationid"

            Dim dbe As New DbExecute
            Dim dtLocation As DataTable = dbe.GetRows(strSQL, New SQLParam() {New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
            If dtLocation Is Nothing Then
                If dbe.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If dtLocation.Rows.Count = 0 Then
                    ' With no matching row, Exit Try skips the grid load and leaves the controls
                    ' unchanged.
                    Exit Try
                End If
                txtLocationname.Text = dtLocation.Rows(0)("locationnamethai").ToString
                txtLostDay.Text = dtLocation.Rows(0)("LOSTDAY").ToString

                ' Codes 1 and 2 select A4 and slip; any other text, including empty, selects no
                ' print.
                Select Case dtLocation.Rows(0)("PRINTRECIEVETYPE").ToString
                    Case "1"
                        rbA4.Checked = True
                    Case "2"
                        rbtSlip.Checked = True
                    Case Else
                        rbNotPrint.Checked = True
                End Select

                Load_ReturnLocation()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Try
            Dim value As String = getLocationParameter("useselfcheck", locationid)
            ' A missing parameter gives an empty string and counts as False. A value that CBool
            ' cannot parse throws and is reported by the Catch below.
            Dim isuseselfcheck = If(value <> "", CBool(value), False)

            If isuseselfcheck = True Then
                rbtuseselfcheck.Checked = True
                rbtnotuseselfcheck.Checked = False
            Else
                rbtuseselfcheck.Checked = False
                rbtnotuseselfcheck.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub
End Class
