' Dialog for adding, editing and unlinking library holidays and the locations they apply to,
' stored in lib_holiday (one row per date key) and lib_locholiday (one row per location and date
' key). The constructor takes the date key, a mode and an optional location: mode 1 prepares an
' empty insert, mode 4 at once removes one location's link, and other modes load the stored
' holiday, after which Save routes by mode to InsertHoliday or UpdateHoliday. A yearly holiday is
' keyed with its year replaced by the literal yyyy, a one-off holiday by its full yyyyMMdd date.
' Insert and update run in one Oracle transaction each and log every location they link or unlink
' in lib_holidayedithistory. After a committed save, CirEditDuedate can move unreturned loans due
' on the holiday to the next open day, found by the shared CirCheckHoliday, CirCheckholidayNofix
' and CirCheckopenday chain.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Public Class FrmHoliday
    ''' <summary>
    ''' Second segment of every error code this form shows, formatted as 01.FormID.step.n, so a
    ''' failed update shows 01.24.3.0.
    ''' </summary>
    Private Const FormID As Integer = 24
    Dim DbExecute As BelsaVik.Database.DbExecute
    Dim strSQL As String = ""
    ''' <summary>
    ''' Set from the constructor argument: 1 inserts, 3 updates, 4 deletes one location link during
    ''' construction, and btnSaveClick treats 2 as a plain OK without writing.
    ''' </summary>
    Dim mode As Integer
    ''' <summary>
    ''' Set to 1 only after DelLocationHoliday commits and to 0 when it rolls back, so the caller
    ''' can read the outcome of a mode 4 construction.
    ''' </summary>
    Public delResponse As Integer = 0
    ''' <summary>
    ''' Key of the holiday being edited: a yyyyMMdd date such as 20240105, or for a yearly holiday
    ''' the same string with its year replaced, such as yyyy0105.
    ''' </summary>
    Dim HolDate As String
    Dim HolDesc As String
    ''' <summary>
    ''' 1 for a holiday that recurs every year, 0 for a single date; written as text into
    ''' holfixflag.
    ''' </summary>
    Dim Fix As SByte = 0
    Dim CurrentLocationID As List(Of String)
    Dim AddLocation As List(Of String)
    ''' <summary>
    ''' Server date and time of the current save, set by InsertHoliday or UpdateHoliday and read
    ''' again by CirEditDuedate for its lib_ciredit rows, so that method must run after one of them.
    ''' </summary>
    Dim actDate As String
    Dim actTime As String
    ''' <summary>
    ''' Location ticked in advance in the grid and, in mode 4, the only location whose link is
    ''' removed.
    ''' </summary>
    Dim cLocationid As String = ""

    ''' <summary>
    ''' Grid rows must exist before CurrentHoliday runs, because it ticks the rows of the holiday's
    ''' stored locations; editpanel runs before CurrentHoliday because it clears the text boxes it
    ''' unlocks, which would otherwise wipe the loaded description.
    ''' </summary>
    Sub New(ByVal _HolDate As String, ByVal _mode As Integer, Optional ByVal _locationid As String = "")

        ' This call is required by the designer.
        InitializeComponent()
        locationrow.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ' Add any initialization after the InitializeComponent() call.
        mode = _mode

        HolDate = _HolDate
        cLocationid = _locationid
        load_location()

        Select Case mode
            Case 1
                editpanel(pnlHoliday, 1)
            Case 3
                editpanel(pnlHoliday, 1)
                CurrentHoliday()
                dtpHoliday.Enabled = False
            Case 4
                ' The deletion runs inside the constructor, before the form is shown; the caller
                ' learns the result from delResponse and DialogResult.
                DelLocationHoliday()
            ' Mode 2 and any other value load the stored holiday with the date picker locked;
            ' saving in mode 2 only returns OK.
            Case Else
                editpanel(pnlHoliday, 1)
                CurrentHoliday()
                dtpHoliday.Enabled = False
        End Select

    End Sub
    ''' <summary>
    ''' Loads the holiday stored under HolDate into the controls. The SQL replaces the literal yyyy
    ''' in the stored key with the server year, so a yearly key yyyy0105 comes back as a full date
    ''' such as 20240105 that the date picker can show, while a dated key has no yyyy and returns
    ''' unchanged. When no row matches, the controls stay as editpanel left them.
    ''' </summary>
    Private Sub CurrentHoliday()
        Dim linenum As Integer = 1
        Dim Curryear As String = BelsaVik.Dates.DateTime.GetServerDateTime("YYYY", True)
        Try
            strSQL = "select  replace(" & "h.holdate" & ",'yyyy',:sltyear) as " & "holdate" & " ,"
            strSQL &= " h.holdesc, h.holfixflag "
            strSQL &= " from lib_holiday h "
            strSQL &= " where h.holdate = :holdate"
            Dim prm() As BelsaVik.Database.SQLParam = _
             {New BelsaVik.Database.SQLParam(":sltyear", Curryear, OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":holdate", HolDate, OracleDbType.Varchar2, 100)}
            Dim Db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = Db.GetRows(strSQL, prm)
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}: ", "01", FormID, linenum, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If dt.Rows.Count = 0 Then
                    Exit Sub
                Else
                    Dim dr As DataRow = dt.Rows(0)
                    dtpHoliday.Value = BelsaVik.Dates.DateTime.to_ShortDate(dr("holdate").ToString)
                    txtHolDesc.Text = dr("holdesc").ToString
                    ' Any holfixflag other than 1 is shown as not fixed.
                    If CInt(dr("holfixflag")) = 1 Then
                        rbtFix.Checked = True
                        rbtNotFix.Checked = False
                    Else
                        rbtFix.Checked = False
                        rbtNotFix.Checked = True
                    End If
                    ' Stored location ids are compared with the grid's locationid cells as
                    ' strings; a stored id with no grid row is ignored.
                    CurrentLocationID = getHolDateLocation(HolDate)
                    For Each r As DataGridViewRow In dgvLocation.Rows
                        If CurrentLocationID.Contains(r.Cells("locationid").Value.ToString) Then
                            r.Cells("locationrow").Value = True
                        End If
                    Next
                    dr = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a new holiday from the controls: builds the key, reuses a lib_holiday row that already
    ''' has that key or inserts one, then links each ticked location and logs action 1 for it, all
    ''' in one transaction. Commit sets DialogResult OK; any exception rolls back, sets Retry and
    ''' shows code 01.24.2.0.
    ''' </summary>
    Private Sub InsertHoliday()
        AddLocation = New List(Of String)
        HolDate = dtpHoliday.Value.ToString("yyyyMMdd")
        HolDesc = Trim(txtHolDesc.Text)
        actDate = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        ' The server clock, not the client's, supplies the history timestamp and the year stripped
        ' from yearly keys.
        actTime = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        If rbtFix.Checked Then
            Fix = 1
            ' A yearly holiday is stored without its year: with server year 2024, 20240105 becomes
            ' yyyy0105. Only digits equal to the server year are replaced.
            HolDate = HolDate.Replace(actDate.Substring(0, 4), "yyyy")
        Else
            Fix = 0
        End If

        ' With no location ticked, the holiday row is still saved but gets no links and no
        ' history.
        AddLocation = checkSelectedLoc(dgvLocation)

        Dim Db As New BelsaVik.Database.DbExecute
        With Db
            Dim Conn As OracleConnection = Nothing
            If .OpenConn(Conn) Then
                Dim Cmd As OracleCommand = Db.Conn.CreateCommand()
                Dim Tran As OracleTransaction = Db.Conn.BeginTransaction
                Cmd.Transaction = Tran
                Try
                    Dim dbCount As String = ""
                    ' Counting first lets an existing key, such as a yearly holiday already saved
                    ' for another location, be reused instead of getting a second lib_holiday row;
                    ' only the location links are then added.
                    Cmd.CommandText = "select count(holdate) from lib_holiday where holdate =:holdate"
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":holdate", HolDate)
                    Dim dr As OracleDataReader = Cmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        dbCount = dr(0).ToString
                    End If
                    dr.Close()
                    If CInt(dbCount) = 0 Then

                        strSQL = "insert into lib_holiday(holdate, holdesc, holfixflag)"
                        strSQL &= " values( :holdate, :holdesc, :holfixflag)"
                        Cmd.CommandText = strSQL
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":holdate", HolDate)
                        Cmd.Parameters.Add(":holdesc", HolDesc)
                        Cmd.Parameters.Add(":holfixflag", Fix.ToString)
                        Cmd.ExecuteNonQuery()
                    End If
                    Dim prm() As OracleParameter = Nothing
                    ' For each location the merge adds the link only when it is absent, then a
                    ' history row with action 1 is written under the same key.
                    For Each location As String In AddLocation
                        Cmd.CommandText = getInsertLocHoliday(HolDate, location, prm)
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddRange(prm)
                        Cmd.ExecuteNonQuery()

                        '--insert into holiday informatoin action history
                        Cmd.CommandText = getInsertholhistory(location, HolDate, 1, actDate, actTime, prm)
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddRange(prm)
                        Cmd.ExecuteNonQuery()
                    Next
                    ' Links, history and the new lib_holiday row commit together; if any statement
                    ' fails, none of them is kept.
                    Tran.Commit()

                    Db.CloseConn(Nothing)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    Tran.Rollback()
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "2", 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    Db.CloseConn(Nothing)
                End Try
            End If
            '--Newduedate
        End With
        ' This runs only after the save has committed.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The stored key is passed on, so a yearly key such as yyyy0105 makes CirEditDuedate
            ' collect every matching due date instead of one day.
            CirEditDuedate(HolDate, AddLocation)
        End If
    End Sub
    ''' <summary>
    ''' Applies the edited controls to the holiday loaded under HolDate. When the computed key
    ''' differs from HolDate, the old rows are deleted and the holiday is rewritten under the new
    ''' key for every location in unionLocation; otherwise description and flag are updated in
    ''' place, newly ticked locations are linked and logged, and, if confirmed, unticked ones are
    ''' unlinked and logged with action 3. Commit sets OK; failure rolls back, sets Retry and shows
    ''' 01.24.3.0.
    ''' </summary>
    Private Sub UpdateHoliday()
        Dim linenum As Integer = 3
        Dim CurrentLocation As New List(Of String)
        AddLocation = New List(Of String)
        actDate = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        actTime = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim newHolDate As String = dtpHoliday.Value.ToString("yyyyMMdd")
        Dim newHolDesc As String = Trim(txtHolDesc.Text)
        Dim newFix As Byte
        If rbtFix.Checked Then
            newFix = 1
            ' Same year-to-yyyy replacement as InsertHoliday, so switching a holiday between fixed
            ' and not fixed changes its key even with the date unchanged and takes the
            ' delete-and-reinsert path.
            newHolDate = newHolDate.Replace(actDate.Substring(0, 4), "yyyy")
        Else
            newFix = 0
        End If

        CurrentLocation = getHolDateLocation(HolDate)
        AddLocation = checkSelectedLoc(dgvLocation)

        Dim isRemoveHoliday As Boolean
        ' Example: stored {A, B} and ticked {B, C} give unionLocation {A, B, C} and
        ' deletedLocation {A}.
        Dim unionLocation As List(Of String) = CurrentLocation.Union(AddLocation).ToList()
        Dim deletedLocation As List(Of String) = CurrentLocation.Except(AddLocation).ToList()
        ' Asked only when a stored location was unticked. Yes sets isRemoveHoliday and drops those
        ' locations from the union, giving {B, C} in the example; No leaves them in the union and
        ' linked.
        If deletedLocation.Count > 0 Then
            If MessageBox.Show("ท่านต้องการลบข้อมูลวันหยุดของสาขาที่ไม่ถูกเลือกใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                isRemoveHoliday = True
                unionLocation = CurrentLocation.Union(AddLocation).ToList()

                For Each location As String In deletedLocation
                    unionLocation.Remove(location)
                Next
            Else
                isRemoveHoliday = False
            End If
        End If

        Dim Db As New BelsaVik.Database.DbExecute
        With Db
            Dim Conn As OracleConnection = Nothing
            If .OpenConn(Conn) Then
                Dim Cmd As OracleCommand = Db.Conn.CreateCommand()
                Dim Tran As OracleTransaction = Db.Conn.BeginTransaction
                Cmd.Transaction = Tran
                Try
                    ' The key identifies the rows, so a changed date or fixed flag is saved by
                    ' removing the old key's links and then its lib_holiday row, inserting a new
                    ' lib_holiday row and relinking under the new key.
                    If newHolDate <> HolDate Then
                        strSQL = "delete from lib_locholiday where holdate = :holdate"
                        Cmd.CommandText = strSQL
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":holdate", HolDate)
                        Cmd.ExecuteNonQuery()

                        strSQL = "delete from lib_holiday where holdate = :holdate"
                        Cmd.CommandText = strSQL
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":holdate", HolDate)
                        Cmd.ExecuteNonQuery()

                        strSQL = " insert into lib_holiday(holdate , holdesc, holfixflag)"
                        strSQL &= " values( :holdate, :holdesc, :holfixflag)"
                        Cmd.CommandText = strSQL
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":holdate", newHolDate)
                        Cmd.Parameters.Add(":holdesc", newHolDesc)
                        Cmd.Parameters.Add(":holfixflag", newFix.ToString)
                        Cmd.ExecuteNonQuery()

                        Dim prm() As OracleParameter = Nothing
                        ' Every location left in the union is linked and logged with action 1
                        ' under the new key; the links removed under the old key get no history
                        ' rows.
                        For Each location As String In unionLocation
                            Cmd.CommandText = getInsertLocHoliday(newHolDate, location, prm)
                            Cmd.Parameters.Clear()
                            Cmd.Parameters.AddRange(prm)
                            Cmd.ExecuteNonQuery()

                            '--insert into holiday informatoin action history
                            Cmd.CommandText = getInsertholhistory(location, newHolDate, 1, actDate, actTime, prm)
                            Cmd.Parameters.Clear()
                            Cmd.Parameters.AddRange(prm)
                            Cmd.ExecuteNonQuery()
                        Next
                    Else
                        strSQL = " update lib_holiday set"
                        strSQL &= " holdesc = :holdesc,"
                        strSQL &= " holfixflag = :holfixflag"
                        strSQL &= " where holdate = :holdate"
                        Cmd.CommandText = strSQL
                        Cmd.Parameters.Clear()
                        ' Parameters are added in placeholder order, with holdate last, because an
                        ' OracleCommand binds by position unless BindByName is set.
                        Cmd.Parameters.Add(":holdesc", newHolDesc)
                        Cmd.Parameters.Add(":holfixflag", newFix.ToString)
                        Cmd.Parameters.Add(":holdate", HolDate)
                        Cmd.ExecuteNonQuery()

                        Dim prm() As OracleParameter = Nothing
                        If Not unionLocation.Equals(CurrentLocation) Then
                            ' Only locations not already linked are merged and logged, so an
                            ' unchanged selection writes no history.
                            For Each location As String In AddLocation
                                If Not CurrentLocation.Contains(location) Then
                                    Cmd.CommandText = getInsertLocHoliday(newHolDate, location, prm)
                                    Cmd.Parameters.Clear()
                                    Cmd.Parameters.AddRange(prm)
                                    Cmd.ExecuteNonQuery()
                                    '--insert into holiday informatoin action history
                                    Cmd.CommandText = getInsertholhistory(location, newHolDate, 1, actDate, actTime, prm)
                                    Cmd.Parameters.Clear()
                                    Cmd.Parameters.AddRange(prm)
                                    Cmd.ExecuteNonQuery()
                                End If

                            Next
                        End If

                        ' Runs only after the user confirmed removal; each unticked location loses
                        ' its link under the old key and gets a history row with action 3.
                        If isRemoveHoliday Then
                            For Each location As String In deletedLocation
                                If Not AddLocation.Contains(location) Then
                                    Cmd.CommandText = getDeleteLocHoliday(HolDate, location, prm)
                                    Cmd.Parameters.Clear()
                                    Cmd.Parameters.AddRange(prm)
                                    Cmd.ExecuteNonQuery()
                                    '--insert into holiday informatoin action history
                                    Cmd.CommandText = getInsertholhistory(location, HolDate, 3, actDate, actTime, prm)
                                    Cmd.Parameters.Clear()
                                    Cmd.Parameters.AddRange(prm)
                                    Cmd.ExecuteNonQuery()
                                End If
                            Next
                        End If
                    End If
                    Tran.Commit()

                    Db.CloseConn(Nothing)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    Tran.Rollback()
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    Db.CloseConn(Nothing)
                End Try
            End If
        End With
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            ' When removal was confirmed, the union no longer holds the unlinked locations, so
            ' their loans are not moved.
            CirEditDuedate(newHolDate, unionLocation)
        End If
    End Sub
    ''' <summary>
    ''' Fills the grid with one row per location from POMod.getLocationIDName, in column order tick,
    ''' name, id. Only the row whose id equals cLocationid starts ticked, and an empty cLocationid
    ''' ticks none. A failed query shows code 01.24..4 and leaves the grid empty.
    ''' </summary>
    Private Sub load_location()
        Dim linenum As Integer = 4
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = Db.GetRows(POMod.getLocationIDName)
        Dim isCheck As Boolean = False
        If dt Is Nothing Then
            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "", "4") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            If dt.Rows.Count = 0 Then
                Exit Sub
            Else
                For Each dr As DataRow In dt.Rows
                    If cLocationid <> "" And dr("locationid").ToString = cLocationid Then
                        isCheck = True
                    Else
                        isCheck = False
                    End If
                    dgvLocation.Rows.Add(isCheck, dr("locationname").ToString, dr("locationid").ToString)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes cLocationid's link to HolDate and, when no other location still uses that key,
    ''' deletes the lib_holiday row too, in one transaction. Success sets delResponse to 1 and
    ''' DialogResult OK and closes the form; failure rolls back, sets delResponse to 0 and Retry and
    ''' shows 01.24.5.0. No history row is written here.
    ''' </summary>
    Private Sub DelLocationHoliday()
        Dim CurrentLocationID As New List(Of String)
        CurrentLocationID = getHolDateLocation(HolDate)
        ' The list is read before the delete, so removing cLocationid from it gives what remains
        ' afterwards: {A, B} minus A leaves {B}, and the holiday row is kept.
        CurrentLocationID.Remove(cLocationid)
        Dim Db As New BelsaVik.Database.DbExecute
        With Db
            Dim Conn As OracleConnection = Nothing
            If .OpenConn(Conn) Then
                Dim Cmd As OracleCommand = Db.Conn.CreateCommand()
                Dim Tran As OracleTransaction = Db.Conn.BeginTransaction
                Cmd.Transaction = Tran
                Try
                    Dim prm() As OracleParameter = Nothing
                    Cmd.CommandText = getDeleteLocHoliday(HolDate, cLocationid, prm)
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddRange(prm)
                    Cmd.ExecuteNonQuery()

                    If CurrentLocationID.Count = 0 Then
                        Cmd.CommandText = deleteHoliday(HolDate, prm)
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddRange(prm)
                        Cmd.ExecuteNonQuery()
                    End If
                    Tran.Commit()
                    Db.CloseConn(Nothing)

                    delResponse = 1
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Catch ex As Exception
                    Tran.Rollback()
                    delResponse = 0
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    Db.CloseConn(Nothing)
                End Try
            End If
        End With

    End Sub
    ''' <summary>
    ''' Builds the history insert, hands its parameters back through param and returns the SQL,
    ''' which the caller assigns to the same command; like the other builders it overwrites the
    ''' shared strSQL field. HLDACTID is 1 where this form links locations and 3 where it unlinks
    ''' them, and officerid comes from Users.UserID.
    ''' </summary>
    Private Function getInsertholhistory(ByVal LOCATIONID As String, ByVal HOLDATE As String, ByVal HLDACTID As Integer, ByVal ACTDATE As String, ByVal ACTTIME As String, ByRef param() As OracleParameter) As String
        Const linenum As Integer = 6
        Try
            strSQL = "insert into lib_holidayedithistory("
            strSQL &= " locationid, holdate, officerid, hldactid, actdate, acttime)"
            strSQL &= " values( :locationid, :holdate, :officerid, :hldactid, :actdate, :acttime)"
            param = {New OracleParameter(":locationid", LOCATIONID),
                              New OracleParameter(":holdate", HOLDATE),
                              New OracleParameter(":officerid", BelsaVik.Member.Users.UserID),
                              New OracleParameter(":hldactid", HLDACTID),
                              New OracleParameter(":actdate", ACTDATE),
                              New OracleParameter(":acttime", ACTTIME)}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strSQL
    End Function
    ''' <summary>
    ''' MERGE against dual inserts the location and date pair only when no such row exists, so
    ''' repeated saves do not add a second link. The pair is bound under four names because the
    ''' command binds by position and the placeholders occur four times.
    ''' </summary>
    Private Function getInsertLocHoliday(ByVal holdate As String, ByVal location As String, ByRef param() As OracleParameter) As String
        Const linenum As Integer = 7
        Try
            strSQL = "  merge into lib_locholiday using dual on ( locationid = :locationid And holdate = :holdate )"
            strSQL &= "  WHEN Not MATCHED THEN INSERT (locationid, holdate) values (:inslocationid, :insholdate)"

            param = {New OracleParameter(":locationid", location), New OracleParameter(":holdate", holdate),
                         New OracleParameter(":inslocationid", location), New OracleParameter(":insholdate", holdate)}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return strSQL
    End Function
    ''' <summary>
    ''' Deletes exactly one location and date pair; other locations sharing the date keep their
    ''' links.
    ''' </summary>
    Private Function getDeleteLocHoliday(ByVal holdate As String, ByVal location As String, ByRef param() As OracleParameter) As String
        Const linenum As Integer = 8
        Try
            strSQL = "delete from lib_locholiday"
            strSQL &= " where locationid = :locationid"
            strSQL &= " and holdate = :holdate"

            param = {New OracleParameter(":locationid", location), New OracleParameter(":holdate", holdate)}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        Return strSQL
    End Function
    ''' <summary>
    ''' DelLocationHoliday uses this only after the last location link for the key is gone.
    ''' </summary>
    Private Function deleteHoliday(ByVal HolDate As String, ByRef param() As OracleParameter) As String
        Const linenum As Integer = 9
        Try
            strSQL = "delete from lib_holiday"
            strSQL &= " where holdate = :holdate"

            param = {New OracleParameter(":holdate", HolDate)}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return strSQL
    End Function
    ''' <summary>
    ''' Reports whether HolDate clashes with a stored holiday by OR-ing two queries: fixed rows
    ''' compared with the four characters after the year, such as 0105 from 20240105, and non-fixed
    ''' rows compared with the whole key. A query error is shown and counts as no match; a HolDate
    ''' shorter than eight characters throws in Substring and is shown with sub-code 2.
    ''' </summary>
    Private Function IsHolDateExist() As Boolean
        Dim linenum As Integer = 10
        Dim isExist As Boolean = False
        Try
            strSQL = "select holdate from lib_holiday "
            strSQL &= " where holdate like :holdate"
            strSQL &= " and holfixflag = :holfixflag"
            Dim Db As New BelsaVik.Database.DbExecute
            Dim prm() As BelsaVik.Database.SQLParam = _
              {New BelsaVik.Database.SQLParam(":holdate", HolDate.Substring(4, 4), OracleDbType.Varchar2, 100),
               New BelsaVik.Database.SQLParam(":holfixflag", "1", OracleDbType.Varchar2, 100)}
            Dim dt As DataTable = Db.GetRows(strSQL, prm)
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    isExist = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            strSQL = "select holdate from lib_holiday "
            strSQL &= " where holdate like :holdate"
            strSQL &= " and holfixflag = :holfixflag"
            Dim Db As New BelsaVik.Database.DbExecute
            Dim prm() As BelsaVik.Database.SQLParam = _
              {New BelsaVik.Database.SQLParam(":holdate", HolDate, OracleDbType.Varchar2, 100),
               New BelsaVik.Database.SQLParam(":holfixflag", "0", OracleDbType.Varchar2, 100)}
            Dim dt As DataTable = Db.GetRows(strSQL, prm)
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "3") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    isExist = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "4") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return isExist
    End Function
    ''' <summary>
    ''' True only when a link exists for exactly this date key and location; errors are shown and
    ''' give False.
    ''' </summary>
    Public Function IsHodDateLocationExist(ByVal hdate As String, ByVal locID As String) As Boolean
        Dim linenum As Integer = 11
        Dim isExist As Boolean = False
        Try
            strSQL = "select locationid from lib_locholiday"
            strSQL &= " where holdate = :holdate"
            strSQL &= " and locationid = :locationid"
            Dim Db As New BelsaVik.Database.DbExecute
            Dim prm() As BelsaVik.Database.SQLParam = _
              {New BelsaVik.Database.SQLParam(":holdate", hdate, OracleDbType.Varchar2, 100),
               New BelsaVik.Database.SQLParam(":locationid", locID, OracleDbType.Varchar2, 100)}
            Dim dt As DataTable = Db.GetRows(strSQL, prm)
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    isExist = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return isExist
    End Function
    ''' <summary>
    ''' Returns the location ids linked to a date key. The list is empty, not Nothing, when there
    ''' are no rows or the query fails, which the callers rely on when they call Contains, Union,
    ''' Except and Remove on it.
    ''' </summary>
    Public Function getHolDateLocation(ByVal hdate As String) As List(Of String)
        Dim linenum As Integer = 13
        Dim CuttentLocation As New List(Of String)
        Try
            strSQL = "select locationid from lib_locholiday"
            strSQL &= " where holdate = :holdate"
            Dim Db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = Db.GetRows(strSQL, _
                  {New BelsaVik.Database.SQLParam(":holdate", hdate, OracleDbType.Varchar2, 100)})
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        CuttentLocation.Add(dr("locationid").ToString)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return CuttentLocation
    End Function

    ''' <summary>
    ''' Computes the moved due date for one loan date and location: the day after it, for example
    ''' 2024-01-06 for 20240105, goes to CirCheckHoliday, which skips further holidays and closed
    ''' weekdays, and the result is formatted yyyyMMdd. If the date cannot be converted, the error
    ''' is shown and Nothing is returned.
    ''' </summary>
    Private Function getnewduedate(ByVal HolDate As String, ByVal locid As String) As String
        Dim newDueDate As String
        Dim linenum As Integer = 14
        Try
            newDueDate = CirCheckHoliday(CDate(BelsaVik.Dates.DateTime.to_ShortDate(HolDate)).AddDays(1), locid).ToString("yyyyMMdd")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return newDueDate
    End Function
    ''' <summary>
    ''' After a committed save, asks whether to move due dates; on Yes it collects the affected due
    ''' dates and, for each due date and each location, logs and then moves the unreturned loans of
    ''' that location's items, all in one transaction. It reads actDate and actTime set by the save
    ''' before it. It returns True in every case, including No and rollback.
    ''' </summary>
    Private Function CirEditDuedate(ByVal holdate As String, ByVal lstlocation As List(Of String)) As Boolean
        Dim linenum As Integer = 18
        Dim lstduedate As New List(Of String)
        Dim curryear As String = BelsaVik.Dates.DateTime.GetServerDateTime("YYYY", True)
        If MessageBox.Show("บันทึกข้อมูลวันหยุดเรียบร้อยแล้ว ต้องการแก้ไขกำหนดส่งทรัพยากรหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim Db As New BelsaVik.Database.DbExecute
            With Db
                Dim Conn As OracleConnection = Nothing
                If .OpenConn(Conn) Then
                    Dim Cmd As OracleCommand = Db.Conn.CreateCommand()
                    Dim Tran As OracleTransaction = Db.Conn.BeginTransaction
                    Cmd.Transaction = Tran
                    Try
                        '' Query Duedate ที่ trùng กับวันหยุดที่เพิ่มเข้าไป
                        If Regex.IsMatch(holdate, "yyyy", RegexOptions.IgnoreCase) Then
                            ' distinct makes each due date processed once, however many loans
                            ' share it.
                            Dim strcir As String = "select distinct duedate from lib_circulation "
                            ' For key yyyy0105 the bound value is 0105, so LIKE %0105 matches
                            ' 20240105 and 20250105; Oracle's SUBSTR treats start position 0 as 1,
                            ' so the first four characters, the year, are compared with the server
                            ' year.
                            strcir &= " where duedate like '%'||:duedate and SUBSTR(duedate,0,4) >= :curyear"
                            strcir &= " and returndate is null"

                            Cmd.Parameters.Clear()
                            Cmd.Parameters.Add(":duedate", Regex.Replace(holdate, "yyyy", "", RegexOptions.IgnoreCase))
                            Cmd.Parameters.Add(":curyear", curryear)
                            Cmd.CommandText = strcir
                            Dim dt As New DataTable
                            Dim adt As New OracleDataAdapter(Cmd)
                            adt.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                For Each dr As DataRow In dt.Rows
                                    lstduedate.Add(dr("duedate").ToString)
                                Next
                            End If
                        Else
                            lstduedate.Add(holdate)
                        End If

                        Dim updCircular As String = ""
                        For Each cirdate As String In lstduedate
                            ' The history insert must run before the update: it selects loans by
                            ' their old duedate and stores it as datebefore, and after the update
                            ' those loans would no longer match.
                            strSQL = " insert into lib_ciredit (cirid, officerid, editdate, edittime, datebefore, dateafter, note)"
                            strSQL &= " select c.cirid, :officerid , :actdate, :acttime, c.duedate, :newduedate, :note "
                            strSQL &= " from lib_circulation c join lib_item i on c.itemid = i.itemid"
                            strSQL &= " where i.locationid = :locationid"
                            strSQL &= " and c.duedate = :duedate"
                            strSQL &= " and c.returndate is null"

                            updCircular = " update (select c.* "
                            updCircular &= " from lib_circulation c"
                            updCircular &= " join lib_item i"
                            updCircular &= " on c.itemid = i.itemid"
                            updCircular &= " where i.locationid = :locationid"
                            updCircular &= " and c.duedate = :duedate"
                            updCircular &= " and c.returndate is null) v"
                            ' Moved loans get cirflag 5 and the same note as their history rows.
                            updCircular &= " set v.duedate = :newduedate,"
                            updCircular &= " v.cirflag = 5,"
                            updCircular &= " v.cirnote = :note"

                            For Each location As String In lstlocation
                                ' The new date is computed per location, since holidays and
                                ' opening days are looked up for that location.
                                Dim newduedate As String = getnewduedate(cirdate, location)
                                Cmd.Parameters.Clear()
                                ' Added in placeholder order because the command binds by
                                ' position: officerid, actdate, acttime, newduedate, note, then
                                ' locationid and duedate from the WHERE clause.
                                Cmd.Parameters.Add(":officerid", BelsaVik.Member.Users.UserID)
                                Cmd.Parameters.Add(":actdate", actDate)
                                Cmd.Parameters.Add(":acttime", actTime)
                                Cmd.Parameters.Add(":newduedate", newduedate)
                                Cmd.Parameters.Add(":note", "update by edit holiday function")
                                Cmd.Parameters.Add(":locationid", location)
                                Cmd.Parameters.Add(":duedate", cirdate)
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()

                                Cmd.Parameters.Clear()
                                ' In the update the subquery's placeholders come first, so
                                ' locationid and duedate go before newduedate and note.
                                Cmd.Parameters.Add(":locationid", location)
                                Cmd.Parameters.Add(":duedate", cirdate)
                                Cmd.Parameters.Add(":newduedate", newduedate)
                                Cmd.Parameters.Add(":note", "update by edit holiday function")
                                Cmd.CommandText = updCircular
                                Cmd.ExecuteNonQuery()
                            Next
                        Next
                        Tran.Commit()
                        Db.CloseConn(Nothing)
                    Catch ex As Exception
                        Tran.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Finally
                        Db.CloseConn(Nothing)
                    End Try
                End If
            End With
        End If
        Return True
    End Function

    Private Sub btnSaveHoliday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveHoliday.Click
        btnSaveClick()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Rejects an empty or whitespace description before any database work, then routes by mode;
    ''' mode 4 and unknown modes do nothing on save.
    ''' </summary>
    Private Sub btnSaveClick()
        If txtHolDesc.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อวันหยุด")
            Exit Sub
        End If
        Select Case mode
            Case 1
                InsertHoliday()
            Case 3
                UpdateHoliday()
            Case 2
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub
    ''' <summary>
    ''' EndEdit commits a checkbox click still being edited so the current tick is counted. Column 0
    ''' is the tick column; a cell never ticked holds Nothing, which CBool turns into False.
    ''' </summary>
    Private Function checkSelectedLoc(ByVal dgv As DataGridView) As List(Of String)
        Dim selectedLocation As New List(Of String)
        dgv.EndEdit()
        If dgv.Rows.Count > 0 Then
            For Each r As DataGridViewRow In dgv.Rows
                If CBool(r.Cells(0).Value) Then
                    selectedLocation.Add(r.Cells("locationid").Value.ToString)
                End If
            Next
        End If
        dgv.Update()
        Return selectedLocation
    End Function
    ''' <summary>
    ''' Switches the input controls that sit directly inside each TableLayoutPanel of the panel:
    ''' mode 1 shows the panel, clears and unlocks text boxes and enables combo boxes, date pickers
    ''' and list views; mode 0 clears and locks them; other values change nothing.
    ''' </summary>
    Public Sub editpanel(ByVal panelID As Panel, ByVal mode As Integer)
        If mode = 1 Then
            panelID.Visible = True
            For Each c As Control In panelID.Controls

                If TypeOf c Is TableLayoutPanel Then
                    '==== วน loop เพื่อเซ็ทค่า  txtId
                    For Each txt As Control In c.Controls
                        If TypeOf txt Is TextBox Then
                            txt.Text = ""
                            Dim t As TextBox = txt
                            t.BorderStyle = BorderStyle.Fixed3D
                            t.ReadOnly = False
                        ElseIf TypeOf txt Is ComboBox Then
                            Dim cbo As ComboBox = txt
                            cbo.Enabled = True
                        ElseIf TypeOf txt Is DateTimePicker Then
                            Dim dtp As DateTimePicker = txt
                            dtp.Enabled = True
                        ElseIf TypeOf txt Is ListView Then
                            Dim ldv As ListView = txt
                            ldv.Enabled = True
                        End If
                    Next
                End If
            Next
        ElseIf mode = 0 Then
            For Each c As Control In panelID.Controls
                If TypeOf c Is TableLayoutPanel Then
                    For Each txt As Control In c.Controls
                        If TypeOf txt Is TextBox Then
                            txt.Text = ""
                            txt.BackColor = SystemColors.Window
                            Dim t As TextBox = txt
                            t.BorderStyle = BorderStyle.FixedSingle
                            t.ReadOnly = True
                        ElseIf TypeOf txt Is ComboBox Then
                            Dim cbo As ComboBox = txt
                            cbo.Enabled = False
                        ElseIf TypeOf txt Is DateTimePicker Then
                            Dim dtp As DateTimePicker = txt
                            dtp.Enabled = False
                        ElseIf TypeOf txt Is ListView Then
                            Dim ldv As ListView = txt
                            ldv.Enabled = False
                        End If
                    Next
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Keeps the two radio buttons opposite whenever rbtFix changes; rbtFix alone decides the Fix
    ''' flag read on save.
    ''' </summary>
    Private Sub rbtFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFix.CheckedChanged
        If rbtFix.Checked Then
            rbtNotFix.Checked = False
        ElseIf Not rbtFix.Checked Then
            rbtNotFix.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the first date from the given one that is neither a holiday of the location nor a
    ''' closed weekday. A date matching as full key or yearly key, such as 20240106 or yyyy0106,
    ''' moves one day and restarts here; no match passes it to CirCheckholidayNofix and then
    ''' CirCheckopenday, each of which also restarts here after moving a day. On an error it returns
    ''' the date reached so far.
    ''' </summary>
    Public Shared Function CirCheckHoliday(ByVal Gettmpdayholiday As Date, ByVal locationid As String) As Date
        '--SQL statement ตรวจสอบวันที่เป็นวันหยุดหรือไม่
        Dim dleholcir As String = ""
        Dim dt As New DataTable
        Const linenum As Integer = 15
        Try
            Dim dayholiday As String = Gettmpdayholiday.ToString("yyyyMMdd")
            dleholcir = "select l.locationid, h.* from lib_holiday h,lib_locholiday l "
            dleholcir &= " where ((h.holdate like :holdate ) or  (h.holdate like :yholdate )) "
            dleholcir &= " and(l.locationid= :locationid )"
            dleholcir &= " and h.holdate = l.holdate "
            Dim cirprm() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":holdate", dayholiday, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":yholdate", dayholiday.Replace(dayholiday.Substring(0, 4), "yyyy"), OracleDbType.Varchar2, 100),
                 New BelsaVik.Database.SQLParam(":locationid", locationid.ToString, OracleDbType.Varchar2, 100)}
            Dim DbHolcir As New BelsaVik.Database.DbExecute
            dt = DbHolcir.GetRows(dleholcir, cirprm)
            If dt Is Nothing Then
                If DbHolcir.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & DbHolcir.GetError)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    Gettmpdayholiday = Gettmpdayholiday.AddDays(1)
                    Gettmpdayholiday = CirCheckHoliday(Gettmpdayholiday, locationid)
                ElseIf dt.Rows.Count = 0 Then
                    Gettmpdayholiday = CirCheckholidayNofix(Gettmpdayholiday, locationid)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Gettmpdayholiday
    End Function

    ''' <summary>
    ''' Checks the exact yyyyMMdd key only; a match moves one day and restarts the full check in
    ''' CirCheckHoliday, no match goes on to the weekday check.
    ''' </summary>
    Public Shared Function CirCheckholidayNofix(ByVal GettmpdayNofix As Date, ByVal locationid As String) As Date
        Dim dleholcir As String = ""
        Dim dt As New DataTable
        Const linenum As Integer = 16
        Try
            Dim daynofix As String = GettmpdayNofix.ToString("yyyyMMdd")
            dleholcir = "select l.locationid, h.*  from lib_holiday h,lib_locholiday l "
            dleholcir &= " where(h.holdate= :holdate)"
            dleholcir &= " and(l.locationid= :locationid )"
            dleholcir &= " and h.holdate = l.holdate "

            Dim cirprm() As BelsaVik.Database.SQLParam = _
           {New BelsaVik.Database.SQLParam(":holdate", daynofix, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":locationid", locationid.ToString, OracleDbType.Varchar2, 100)}

            Dim DbHolcir As New BelsaVik.Database.DbExecute
            dt = DbHolcir.GetRows(dleholcir, cirprm)
            If dt Is Nothing Then
                If DbHolcir.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & DbHolcir.GetError)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    '---นัดส่งย้อนหลัง------
                    GettmpdayNofix = GettmpdayNofix.AddDays(1)
                    GettmpdayNofix = CirCheckHoliday(GettmpdayNofix, locationid)
                ElseIf dt.Rows.Count = 0 Then
                    GettmpdayNofix = CirCheckopenday(GettmpdayNofix, locationid)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return GettmpdayNofix
    End Function

    ''' <summary>
    ''' Looks up the location's policy row for the weekday by .NET's DayOfWeek number, 0 for Sunday
    ''' to 6 for Saturday. holflag 1 marks the weekday closed, so the date moves one day and the
    ''' full check restarts; any other flag or no row returns the date. Example: Saturday 2024-01-06
    ''' and Sunday both flagged 1 lead to Monday 2024-01-08 if that is no holiday.
    ''' </summary>
    Public Shared Function CirCheckopenday(ByVal Gettmpdayopenday As Date, ByVal locationid As String) As Date
        ' ---- หาวันที่เปิดทำการจริง
        Dim doweek As String = ""
        Dim dt As New DataTable
        Const linenum As Integer = 17
        Try
            Dim dayofweek As Integer = Gettmpdayopenday.DayOfWeek
            doweek = "select holflag from lib_locationpolicy "
            doweek &= " where(locationid= :locationid )"
            doweek &= " and(dayofweek= :dayofweek )"
            Dim cir() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":locationid", _
                 locationid.ToString, OracleDbType.Varchar2, 100), New BelsaVik.Database.SQLParam(":dayofweek", _
                 dayofweek.ToString, OracleDbType.Varchar2, 100)}

            Dim Db As New BelsaVik.Database.DbExecute
            dt = Db.GetRows(doweek, cir)
            If dt Is Nothing Then
                If Db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "1") & vbCrLf & Db.GetError)
                End If
            Else
                If dt.Rows.Count > 0 Then
                    Dim opflag As String = dt.Rows(0)("Holflag")
                    If opflag = "1" Then
                        Gettmpdayopenday = Gettmpdayopenday.AddDays(1)
                        Gettmpdayopenday = CirCheckHoliday(Gettmpdayopenday, locationid)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, linenum, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Gettmpdayopenday
    End Function
End Class
