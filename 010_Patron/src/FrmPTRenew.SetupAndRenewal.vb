' Handles patron membership renewal. It fills form-level tables with patrons already expired and
' patrons expiring inside a date range, looks up a user's agency, top-level agency and faculty,
' and renews either the one loaded user or every student matched by faculty, program or student-id
' filters. The two getForm entry points pick the starting tab. Moving to the will-expire tab seeds
' a 30-day range from the server date and clicks the search button. The query methods share the
' strSQL field and each rebuilds it before running. renewfac writes all user updates and history
' rows in one Oracle transaction.
Imports BelsaVik
Imports CenLib
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Utility
Imports system.Globalization
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmPTRenew
    Inherits BelsaVik._inheritForm
    Implements ItfPatronRenew
    Implements ItfPatron

    ''' <summary>
    ''' Shared SQL text buffer. Every query method assigns it fresh before appending.
    ''' getAgenciesRoot overwrites it on each recursive call only after the current level's query
    ''' has already run.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Filters for renewfac. When both are set, progID takes precedence and facID is ignored.
    ''' </summary>
    Dim facID As String = ""
    Dim progID As String = ""


    ''' <summary>
    ''' UserExpired and UserWillExpire replace these with a new DataTable before querying. If the
    ''' query throws, the table is left empty instead of holding the previous rows.
    ''' </summary>
    Dim dtuserexpired As New DataTable
    Dim dtuserwillexpired As New DataTable
    Dim dtuserpttype As New DataTable
    Dim dtuserfac As New DataTable

    ''' <summary>
    ''' Entry point for renewing one patron. userid must be assigned before LoadUser, because
    ''' LoadUser builds the PTUser from that field.
    ''' </summary>
    Public Overloads Function getForm(ByVal Userid As String) As Form Implements ItfPatronRenew.getForm
        Me.tpUserRenew.Show()
        Me.userid = Userid
        LoadUser()
        Me.TabControl1.SelectedTab = Me.tpUserRenew
        Return Me
    End Function

    ''' <summary>
    ''' Entry point for the will-expire list. Assigning SelectedTab raises
    ''' TabControl1_SelectedIndexChanged when the tab actually changes, and that handler runs the
    ''' search.
    ''' </summary>
    Private ReadOnly Property ItfgetForm As Form Implements ItfPatron.getForm
        Get
            Me.TabControl1.SelectedTab = tpWillexpire
            Return Me
        End Get
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Resets the screen: reloads both combo sources, sets the default expiry to tomorrow, puts
    ''' every paging combo on its first entry and lists expired users with no filter.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Load_combofilter()
        Load_ComboPTType()

        ' Uses the local clock, not the server date. If today is the 10th, the picker shows the
        ' 11th.
        dtpPTTypeSetExpire.Value = Date.Today.AddDays(1)
        cboRowPerPage.SelectedIndex = 0
        cboRowPerPagee.SelectedIndex = 0
        cboRowPerPaget.SelectedIndex = 0
        cboRowPerPageFac.SelectedIndex = 0
        ShowUserExpired("", "")

    End Sub

    ''' <summary>
    ''' getForm touches controls, so it can only run after InitializeComponent has created them.
    ''' </summary>
    Public Sub New(userid As String)

        ' This call is required by the designer.
        InitializeComponent()
        getForm(userid)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.TabControl1.SelectedTab Is tpWillexpire Then
            ' The server date is fetched as a dd/MM/yyyy string and parsed back with the same
            ' pattern, which yields midnight with no time part. The range then covers start to
            ' start+30, for example the 1st of a 31-day month to the last day of that month.
            Dim startdate As Date = Date.ParseExact(Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True), "dd/MM/yyyy", CultureInfo.CurrentCulture)
            dtpRangeStart.Value = startdate
            dtpRangeEnd.Value = startdate.AddDays(30)
            ' Runs the search handler exactly as if the user had clicked the button.
            btnMemberWillExpire.PerformClick()
        End If

    End Sub

#Region "Function"
    ''' <summary>
    ''' Loads the patron named by userid into the read-only header fields. Any failure is reported
    ''' with code 08.FormID.1.0 and leaves the fields as they were.
    ''' </summary>
    Private Sub LoadUser()
        Try
            user = New PTUser(userid)
            Me.txtUserCode.Text = user.Barcode
            ' A culture of "en" picks the English name fields. Any other culture falls back to the
            ' Thai ones.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                Me.txtUser.Text = PtMod.getPrefix(user.PrefixID.ToString) + user.FnameEng + " " + user.LnameEng
            Else
                Me.txtUser.Text = PtMod.getPrefix(user.PrefixID.ToString) + user.FnameThai + " " + user.LnameThai
            End If
            Me.txtuserType.Text = PtMod.GetPatronTypeName(user.PTTypeID.ToString)
            ' UserExpireDate is a string. It is normalised by to_ShortDate before CDate, and an
            ' empty value shows a placeholder instead of failing conversion.
            If user.UserExpireDate <> "" Then
                Me.txtexpiredate.Text = CDate(Dates.DateTime.to_ShortDate(user.UserExpireDate)).ToLongDateString
            Else
                Me.txtexpiredate.Text = "--/--/--"
            End If

        Catch ex As Exception
            ' Error codes follow 08.<FormID>.<method>.<step>. The method number is 1 here, 2 in
            ' getagencies, 3 in getAgenciesRoot and so on, so a database error in getagencies
            ' shows 08.<FormID>.2.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, 0) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the agency id of an employee patron by joining lib_ptuser to lib_ptemployee. It
    ''' returns "" after a reported database error. On an exception, the value stays at the initial
    ''' "".
    ''' </summary>
    Public Function getagencies(ByVal userid As String) As String
        Getagencies = ""
        Try
            strSQL = "select agenciesid from lib_ptuser u, lib_ptemployee e"
            strSQL += " where e.userid = u.userid"
            strSQL += " and u.userid = :userid"
            Dim db As New DbExecute
            Getagencies = db.GetResult(strSQL, New SQLParam(":userid", userid, OracleDbType.Varchar2, 100))

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Getagencies = ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Walks lib_ptagencies upward through parentid until it reaches a row whose parent is "0", and
    ''' returns that agency's id. For example, if A has parent B and B has parent 0, A resolves to B
    ''' and then B resolves to B. It returns "" when an id has no row or on error.
    ''' </summary>
    Private Function getAgenciesRoot(ByVal agenciesid As String) As String
        getAgenciesRoot = ""
        Try
            strSQL = " select parentid "
            strSQL += " from lib_ptagencies "
            strSQL += " where agenciesid = :agenciesid "
            Dim db As New DbExecute
            Dim dt As DataTable
            dt = db.GetRows(strSQL, New SQLParam(":agenciesid", agenciesid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                getAgenciesRoot = ""
            ElseIf dt.Rows.Count = 0 Then
                getAgenciesRoot = ""
            Else
                ' The parent value is compared as text, so only the exact string "0" marks the top
                ' of the chain.
                If dt.Rows(0).Item("Parentid").ToString = "0" Then
                    getAgenciesRoot = agenciesid
                Else
                    getAgenciesRoot = getAgenciesRoot(dt.Rows(0).Item("Parentid").ToString)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    ''' <summary>
    ''' Always returns the Thai name column, whatever the UI culture. It returns "" after a database
    ''' error.
    ''' </summary>
    Private Function getagenciesName(ByVal agenciesid As String) As String
        getagenciesName = ""
        Try
            strSQL = " select namethai "
            strSQL += " from lib_ptagencies "
            strSQL += " where agenciesid = :agenciesid "
            Dim db As New DbExecute
            getagenciesName = db.GetResult(strSQL, New SQLParam(":agenciesid", agenciesid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                getagenciesName = ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Function

    ''' <summary>
    ''' Finds a student patron's faculty through the student, program and faculty chain. It returns
    ''' "" after a database error, and stays "" on an exception.
    ''' </summary>
    Public Function getfaculty(ByVal userid As String) As String
        getfaculty = ""
        Try
            strSQL = "select f.facultyid " _
                                                          & " from lib_ptuser u, lib_ptstudent s , lib_ptprogram p, lib_ptfaculty f "
            strSQL += " where s.userid = u.userid "
            strSQL += " and s.programid = p.programid "
            strSQL += " and p.facultyid = f.facultyid "
            strSQL += " and u.userid = :userid "
            Dim db As New DbExecute
            getfaculty = db.GetResult(strSQL, New SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                getfaculty = ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Fills dtuserexpired with patrons in an active type and active group whose status is 1 with
    ''' an expiry before today's server date, or whose status is 2. Dates are fixed-width yyyyMMdd
    ''' strings, so the string comparison matches chronological order.
    ''' </summary>
    Private Sub UserExpired(Optional ByVal searchtypeid As String = "", Optional ByVal val As String = "")
        Dim datenow As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        dtuserexpired = New DataTable
        Dim param As New List(Of SQLParam)
        param.Add(New SQLParam(":todate", datenow, OracleDbType.Varchar2, 100))

        Try
            strSQL = "select u.userid, " _
                      & " u.barcode , " _
                      & " u.expiredate, " _
                      & " g.ptgid,"

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += "  pf.prefixabbnameeng as prefix, p.fnameeng  as fname, p.lnameeng as lname, t.pttypenameeng as pttypename "
            Else
                strSQL += "  pf.prefixabbnamethai as prefix ,p.fnamethai as fname,  p.lnamethai  as lname, t.pttypenamethai as pttypename "
            End If
            strSQL += " from lib_ptmember p, " _
                         & " lib_ptuser u, " _
                         & " lib_ptgroup g, " _
                         & " lib_pttype t, lib_prefix pf "
            strSQL += " where g.ptgid      = t.ptgid"
            strSQL += " and t.pttypeid     = u.pttypeid"
            strSQL += " and t.pttypestatus = 1"
            strSQL += " and g.ptgstatus    = 1"
            strSQL += " and u.memberid     = p.memberid"
            strSQL += " and p.prefixid     = pf.prefixid"
            strSQL += " and u.userid in ( "
            ' The subquery decides who counts as expired. Status 2 patrons are included whatever
            ' their expiry date.
            strSQL += " select userid from lib_ptuser where (userstatus  = 1 and expiredate  < :todate ) or userstatus = 2)"
            ' The filter codes work as follows. 1 is a barcode substring, 2 is a Thai first-name
            ' substring whatever the culture, 3 is an exact type id and 4 is an exact yyyyMMdd
            ' expiry. Any other value, including the default "", adds neither a clause nor a :key
            ' parameter.
            Select Case searchtypeid
                Case "1"
                    strSQL += " and u.barcode like '%'||:key||'%' "
                    param.Add(New SQLParam(":key", val, OracleDbType.Varchar2, 100))
                Case "2"
                    strSQL += " And p.fnamethai Like '%'||:key||'%' "
                    param.Add(New SQLParam(":key", val, OracleDbType.Varchar2, 100))
                Case "3"
                    strSQL += " and t.pttypeid = :key "
                    param.Add(New SQLParam(":key", val, OracleDbType.Varchar2, 100))
                Case "4"
                    strSQL += " And u.expiredate = :key "
                    param.Add(New SQLParam(":key", val, OracleDbType.Varchar2, 100))
            End Select
            ' fname, lname and pttypename are the aliases chosen above, so the ordering follows
            ' the active culture's names.
            strSQL += " order by fname, lname, expiredate, pttypename"

            Dim db As New DbExecute
            dtuserexpired = db.GetRows(strSQL, param.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dtuserwillexpired with patrons in an active type and group whose expiry falls between
    ''' the two pickers, inclusive at both ends. The pickers are formatted as yyyyMMdd to match the
    ''' stored strings. Patron status is not filtered.
    ''' </summary>
    Private Sub UserWillExpire()
        dtuserwillexpired = New DataTable
        Try
            strSQL = "select u.userid, " _
                             & " u.barcode , " _
                             & " u.expiredate, " _
                             & " g.ptgid,"

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += "  pf.prefixabbnameeng as prefix, p.fnameeng  as fname, p.lnameeng as lname, t.pttypenameeng as pttypename "
            Else
                strSQL += "  pf.prefixabbnamethai as prefix ,p.fnamethai as fname,  p.lnamethai  as lname, t.pttypenamethai as pttypename "
            End If
            strSQL += " from lib_ptmember p, " _
                        & " lib_ptuser u, " _
                        & " lib_ptgroup g, " _
                        & " lib_pttype t, lib_prefix pf "
            strSQL += " where g.ptgid      = t.ptgid"
            strSQL += " and t.pttypeid     = u.pttypeid"
            strSQL += " and t.pttypestatus = 1"
            strSQL += " and g.ptgstatus    = 1"
            strSQL += " and u.memberid     = p.memberid"
            strSQL += " and p.prefixid     = pf.prefixid"
            strSQL += " and (expiredate  between  :datestart and :dateend) "
            strSQL += " order by fname,  lname,  expiredate,  pttypename"
            Dim param() As SQLParam = {New SQLParam(":datestart", Me.dtpRangeStart.Value.ToString("yyyyMMdd"), OracleDbType.Varchar2, 100),
                                       New SQLParam(":dateend", Me.dtpRangeEnd.Value.ToString("yyyyMMdd"), OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            dtuserwillexpired = db.GetRows(strSQL, param)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' Renews the single loaded patron through PTUser.Renew and does nothing when no user is
    ''' loaded. Success sets DialogResult to OK, confirms and clears. Failure sets Retry so the
    ''' caller can tell the two apart.
    ''' </summary>
    Private Sub renew()
        If Me.user.Userid <> "" Then
            If Me.user.Renew(newexpired, datenow) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                MessageBox.Show(GetMessage("บันทึกข้อมูลสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Clear()
            Else
                Me.DialogResult = DialogResult.Retry
            End If
        End If
    End Sub


    ''' <summary>
    ''' Bulk renewal. With no id list, it first selects students matching the student-id prefix and
    ''' the program or faculty filter and collects their ids. It then updates either the whole
    ''' selection as an updatable view (updateall) or each id in turn, and logs one history row per
    ''' id. It returns True only after commit.
    ''' </summary>
    Private Function renewfac(ByVal updateall As Boolean, Optional ByVal userid As List(Of String) = Nothing) As Boolean
        Try
            ' The history timestamp comes from the server date and time, not from datenow.
            Dim newstartdate As String = CDate(Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
            Dim newstarttime As String = Dates.DateTime.GetServerDateTime("HH24MISS", True)

            Dim strSelect As String

            strSelect = ""
            Dim dtuser As DataTable
            Dim db As New DbExecute
            Dim statusid As String
            ' The new status is 2 when a new expiry is given and it is already before datenow, and
            ' 1 otherwise. Comparing yyyyMMdd strings, an expiry of yesterday yields 2. This is
            ' the same value UserExpired lists as expired.
            If newfacexpired <> "" And datenow > newfacexpired Then
                statusid = "2"
            Else
                statusid = "1"
            End If

            ' Only builds its own selection when the caller passed no list. A supplied list is
            ' used as given.
            If IsNothing(userid) Then
                userid = New List(Of String)
                strSelect = "select u.userid , u.startdate, u.userstatus, u.status,  u.expiredate "
                strSelect += "  from lib_ptuser u, lib_ptstudent s, lib_ptprogram p, lib_ptfaculty f "
                strSelect += "  where u.userid = s.userid and s.programid = p.programid "
                ' The student id is matched as a prefix: "65" matches every id starting with 65.
                If PtMod.cleanStr(txtStudIden.Text) <> "" Then
                    strSelect += "  and s.studentid like :studiden||'%'"
                End If
                If progID <> "" Then
                    strSelect += "  and p.programid = :programid "
                    strSelect += "  and p.facultyid = f.facultyid "
                ElseIf facID <> "" Then
                    strSelect += "  and p.facultyid = f.facultyid"
                    strSelect += "  and f.facultyid = :facultyid "
                End If
                ' Parameters are added in the same order as their placeholders appear in
                ' strSelect.
                Dim sqlv As New List(Of SQLParam)
                If PtMod.cleanStr(txtStudIden.Text) <> "" Then
                    sqlv.Add(New SQLParam(":studiden", PtMod.cleanStr(txtStudIden.Text), OracleDbType.Varchar2, 100))
                End If
                If progID <> "" Then
                    sqlv.Add(New SQLParam(":programid", progID, OracleDbType.Varchar2, 100))
                ElseIf facID <> "" Then
                    sqlv.Add(New SQLParam(":facultyid", facID, OracleDbType.Varchar2, 100))
                End If
                dtuser = db.GetRows(strSelect, sqlv.ToArray)
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 10, 0) + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                ' An empty selection stops before any connection or transaction is opened, so
                ' nothing is written.
                If dtuser.Rows.Count = 0 Then
                    MessageBox.Show(GetMessage("ไม่มีข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                For Each dr As DataRow In dtuser.Rows
                    userid.Add(dr("USERID").ToString)
                Next
            End If
            ' A fresh DbExecute gives the transaction its own connection, separate from the one
            ' used for the select.
            db = New DbExecute
            With db
                If .OpenConn(Nothing) Then
                    Dim cmd As OracleCommand = db.Conn.CreateCommand
                    Dim TX As OracleTransaction = db.Conn.BeginTransaction
                    cmd.Transaction = TX
                    Try
                        ' The select is wrapped as an inline view so one UPDATE changes every
                        ' matched lib_ptuser row. ODP.NET binds by position unless BindByName is
                        ' set, so the filter values are re-added first, matching their place
                        ' inside the view, before the SET values.
                        If updateall Then
                            strSQL = " update "
                            strSQL += " (" + strSelect + ") v"
                            strSQL += " set v.startdate = :startdate ,"
                            strSQL += "  v.userstatus  = :statusid ,"
                            strSQL += "  v.status  = :status ,"
                            strSQL += "  v.expiredate  = :expiredate "
                            cmd.CommandText = strSQL
                            cmd.Parameters.Clear()
                            If PtMod.cleanStr(txtStudIden.Text) <> "" Then
                                cmd.Parameters.Add(":studiden", PtMod.cleanStr(txtStudIden.Text))
                            End If
                            If progID <> "" Then
                                cmd.Parameters.Add(":programid", progID)
                            ElseIf facID <> "" Then
                                cmd.Parameters.Add(":facultyid", facID)
                            End If
                            cmd.Parameters.Add(":startdate", datenow)
                            cmd.Parameters.Add(":statusid", statusid)
                            ' The same computed status is written to both userstatus and status.
                            cmd.Parameters.Add(":status", statusid)
                            cmd.Parameters.Add(":expiredate", Me.newfacexpired)
                            cmd.ExecuteNonQuery()
                        Else
                            strSQL = "update lib_ptuser"
                            strSQL += " set startdate = :startdate ,"
                            strSQL += " userstatus = :statusid ,"
                            strSQL += " status = :status ,"
                            strSQL += " expiredate = :expiredate "
                            strSQL += " where userid = :userid "
                            Dim v As String
                            ' Parameters are cleared on every pass so each row binds exactly five
                            ' values in placeholder order.
                            For Each v In userid
                                cmd.Parameters.Clear()
                                cmd.CommandText = strSQL
                                cmd.Parameters.Add(":startdate", datenow)
                                cmd.Parameters.Add(":statusid", statusid)
                                cmd.Parameters.Add(":status", statusid)
                                cmd.Parameters.Add(":expiredate", newfacexpired)
                                cmd.Parameters.Add(":userid", v)
                                cmd.ExecuteNonQuery()
                            Next
                        End If
                        'เพิ่ม history
                        strSQL = "insert into lib_ptuserhistory ( actdate, acttime, officerid, ptactionid, userid) "
                        strSQL += " values  ( :actdate , :acttime, :officerid, :ptactionid, :userid )"
                        Dim actionid As Integer = PTUser.PTACTType.RENEW
                        Dim uid As String
                        ' One history row is written per renewed id, inside the same transaction
                        ' as the updates. If any insert fails, the updates are undone too.
                        For Each uid In userid
                            cmd.CommandText = strSQL
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(":actdate", newstartdate)
                            cmd.Parameters.Add(":acttime", newstarttime)
                            cmd.Parameters.Add(":officerid", PtMod.OfficerID)
                            cmd.Parameters.Add(":ptactionid", actionid.ToString)
                            cmd.Parameters.Add(":userid", uid)
                            cmd.ExecuteNonQuery()
                        Next

                        ' Commit happens only after every update and history insert has succeeded.
                        ' The Catch below rolls back all of them on the first exception.
                        TX.Commit()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        MessageBox.Show(GetMessage("บันทึกข้อมูลสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Clear()

                    Catch ex As Exception
                        TX.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 10, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    Finally
                        ' Runs on both commit and rollback paths, so the connection is closed
                        ' either way.
                        .CloseConn(Nothing)
                    End Try
                Else
                    ' A connection that cannot be opened is reported and returns False without
                    ' touching any data.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 10, "2") + vbCrLf + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End With
        Catch ex As Exception
            ' Any error before the transaction opens shows a warning and makes the method return
            ' False.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 10, "3") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        ' Reached only after a successful commit. Every failure path above has already returned
        ' False.
        Return True
    End Function

End Class
