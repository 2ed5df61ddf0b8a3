' Reads and writes officer accounts in an Oracle database, along with the officer groups they
' belong to. Shared functions return DataTables or a string built from DbExecute queries: group
' lists, a group's name, groups with active-officer counts, and the active officers of a group. An
' instance holds one officer's row in public fields. The id constructor fills those fields from
' the database, and Insert, Update and Delete write them back inside a transaction that also adds
' a row to the officer history table. Errors are shown in message boxes rather than thrown, each
' starting with a code made of 01, FormID, a method number and a step number, e.g. 01.111.3.2.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class Officer
    ''' <summary>
    ''' Second part of every error code from this class, so messages read
    ''' 01.111.&lt;method&gt;.&lt;step&gt;.
    ''' </summary>
    Private Const FormID As Integer = 111
    Private DbExecute As DbExecute
    ''' <summary>
    ''' These fields hold one officer's row: getOfficerData fills them and Insert, Update and Delete
    ''' send them as parameters. Insert overwrites officerID with the id the sequence generates.
    ''' </summary>
    Public officerID As String
    Public officerName As String
    Public Username As String
    Public Password As String
    Public Lockflag As String
    Public OfficerGroupID As String
    Public officerstatusID As Integer
    Public memberid As String

    ''' <summary>
    ''' Server date as yyyyMMdd and server time as HH24MISS, set at the start of each write and
    ''' stored in the history row.
    ''' </summary>
    Private ActDate As String
    Private ActTime As String

    ''' <summary>
    ''' Leaves every field empty, for a caller that sets the fields itself before calling Insert.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the officer's active row at once; if none matches, the fields other than officerID
    ''' stay unset.
    ''' </summary>
    Public Sub New(ByVal _officerid As String)
        officerID = _officerid
        getOfficerData()

    End Sub

    ''' <summary>
    ''' Returns groups with offgrpstatus '1', either all of them or only the one with this id; after
    ''' a failure the message box is shown and an empty table is returned.
    ''' </summary>
    Public Shared Function getOfficergroup(Optional ByVal OFFGRPID As String = "") As DataTable
        Dim dt As New DataTable
        Dim Sql As String
        Dim DbExecute As New DbExecute

        Try
            Sql = "select * from lib_ptofficergroup"
            Sql += " where offgrpstatus = '1'"

            ' An empty id adds no filter, so the default argument lists every active group.
            If OFFGRPID <> "" Then
                Sql += " and offgrpid = :offgrpid"
                dt = DbExecute.GetRows(Sql, New SQLParam(":offgrpid", OFFGRPID, OracleDbType.Varchar2, 100))
            Else
                dt = DbExecute.GetRows(Sql)
            End If

            ' DbExecute reports query errors through GetError instead of throwing, so both this
            ' check and the Catch are needed to surface every failure.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") + vbNewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the name of the group with this id through GetResult, with no status filter; Result
    ''' stays empty when the lookup fails.
    ''' </summary>
    Public Shared Function getofficergroupname(ByVal OFFGRPID As String) As String
        Dim Result As String = ""
        Dim Sql As String
        Dim DbExecute As DbExecute

        Try
            Sql = " select nvl(offgrpname,'') from lib_ptofficergroup " _
                & " where offgrpid = :offgrpid"

            DbExecute = New DbExecute
            Result = DbExecute.GetResult(Sql, New SQLParam(":offgrpid", OFFGRPID, OracleDbType.Varchar2, 100))

            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") + vbNewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Lists active officers (officerstatus 1) with their group name and description and a display
    ''' name taken from the member table; the inner join on lib_prefix also drops members whose
    ''' prefixid has no matching row there.
    ''' </summary>
    Public Shared Function OfficerInGroup(Optional ByVal officergroupid As String = "") As DataTable
        Dim bd As String
        Dim dt As New DataTable
        Try
            bd = "select o.officerid, o.username, o.password, o.lockflag, o.officerstatus, o.offgrpid, g.offgrpname, g.offgrpdescript, o.memberid,"
            ' For culture en, each name part uses the English value when present and falls back to
            ' the Thai one. Oracle's || treats null as empty, so fnamethai 'A' with lnameeng 'B'
            ' gives 'A B'.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                bd += " nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai) as name "
            Else
                bd += " m.fnamethai || ' ' || m.lnamethai as name "
            End If
            bd += " from lib_ptofficer o, lib_ptmember m, lib_prefix f, lib_ptofficergroup g "
            bd += " where o.memberid = m.memberid "
            bd += " and o.offgrpid = g.offgrpid "
            bd += " and m.prefixid = f.prefixid "
            bd += " and o.officerstatus = 1"

            Dim DbExecute As New DbExecute
            ' An empty group id leaves the filter off and returns active officers of every group.
            If officergroupid <> "" Then
                bd += " and o.offgrpid = :offgrpid"
                dt = DbExecute.GetRows(bd, New SQLParam(":offgrpid", officergroupid, OracleDbType.Varchar2, 100))
            Else
                dt = DbExecute.GetRows(bd)
            End If

            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") + vbNewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Loads officerID's row using the same query as OfficerInGroup, filtered by officer instead of
    ''' group. An empty officerID drops the filter, and the first returned row is used.
    ''' </summary>
    Private Sub getOfficerData()
        Dim bd As String
        Dim dt As New DataTable
        Dim dbexe As New DbExecute
        Try
            bd = "select o.officerid, o.username, o.password, o.lockflag, o.officerstatus, o.offgrpid,g.offgrpname,g.offgrpdescript,o.memberid,  "
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                bd += " nvl(m.fnameeng,m.fnamethai) || ' ' || nvl(m.lnameeng,m.lnamethai) as name "
            Else
                bd += " m.fnamethai || ' ' || m.lnamethai as name "
            End If
            bd += " from lib_ptofficer o, lib_ptmember m, lib_prefix f , lib_ptofficergroup g "
            bd += " where o.memberid = m.memberid "
            bd += " and o.offgrpid = g.offgrpid "
            bd += " and m.prefixid = f.prefixid "
            bd += " and o.officerstatus = 1"

            If officerID <> "" Then
                bd += " and officerid = :officerid"
                dt = dbexe.GetRows(bd, New SQLParam(":officerid", officerID, OracleDbType.Varchar2, 100))
            Else
                dt = dbexe.GetRows(bd)
            End If

            If dbexe.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") + vbNewLine + dbexe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' With no active row the Sub returns here, and the fields keep whatever values
                ' they held before.
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If

                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        officerID = .Item("officerid").ToString
                        officerName = .Item("name").ToString
                        Username = .Item("username").ToString
                        Password = .Item("password").ToString
                        Lockflag = .Item("lockflag").ToString
                        OfficerGroupID = .Item("offgrpid").ToString
                        ' The query requires officerstatus = 1, so the value read here is always
                        ' 1.
                        officerstatusID = CInt(.Item("officerstatus"))
                        memberid = .Item("memberid").ToString

                    End With
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the officer with a sequence-generated id and logs the insert, both in one transaction.
    ''' Returns False if the connection cannot be opened or any step throws; nothing is committed in
    ''' either case.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim result As Boolean = False
        ' The server date comes back as dd/MM/yyyy text and is reformatted here, e.g. 5 March 2024
        ' becomes 20240305, because yyy still prints all four year digits.
        ActDate = CDate(Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = Dates.DateTime.GetServerDateTime("HH24MISS", True)
        Dim Sql As String
        Dim dbe As New DbExecute
        If dbe.OpenConn Then
            ' Both statements share this command and transaction, so the history row is kept only
            ' when the officer row is.
            Dim oCmd As OracleCommand = dbe.Conn.CreateCommand
            Dim oTrans As OracleTransaction = dbe.Conn.BeginTransaction

            oCmd.Transaction = oTrans
            Try
                Sql = "insert into lib_ptofficer( officerid, username, password, lockflag, offgrpid, officerstatus, memberid)"
                Sql += " values( lib_ptofficer_seq.nextval, :username, :password, :lockflag, :offgrpid, :officerstatus, :memberid)"
                Sql += " returning officerid into :officerid"
                ' OracleCommand binds by position unless BindByName is set, so parameters must be
                ' added in the same order as their placeholders in the SQL.
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":username", CObj(Username))
                oCmd.Parameters.Add(":password", CObj(Password))
                oCmd.Parameters.Add(":lockflag", CObj(Lockflag))
                oCmd.Parameters.Add(":offgrpid", CObj(OfficerGroupID))
                oCmd.Parameters.Add(":officerstatus", CObj(officerstatusID))
                oCmd.Parameters.Add(":memberid", CObj(memberid))
                ' Receives the id produced by the returning clause after the sequence supplies it.
                oCmd.Parameters.Add(":officerid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                ' The new id is needed next as editedofficerid in the history row.
                officerID = oCmd.Parameters(":officerid").Value.ToString

                ' A history row stores the changed officer in editedofficerid and the logged-in
                ' user, from Member.Users.UserID, in officerid.
                Sql = "insert into lib_ptofficerhistory ( editedofficerid, actdate, acttime, officerid, actionid)"
                Sql += " values ( :editedofficerid, :actdate, :acttime, :officerid, :actionid)"
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":editedofficerid", CObj(officerID))
                oCmd.Parameters.Add(":actdate", CObj(ActDate))
                oCmd.Parameters.Add(":acttime", CObj(ActTime))
                oCmd.Parameters.Add(":officerid", CObj(Member.Users.UserID))
                oCmd.Parameters.Add(":actionid", CObj("1")) 'Action = INSERT
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                oTrans.Commit()

                dbe.CloseConn()
                result = True

            Catch ex As Exception
                ' Rolling back also undoes the officer row when only the history insert failed.
                oTrans.Rollback()
                result = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbe.CloseConn()
            End Try
        End If

        Return result
    End Function

    ''' <summary>
    ''' Writes the fields back to officerID's row and logs action 2 in the same transaction;
    ''' memberid is not part of the update.
    ''' </summary>
    Public Function Update() As Boolean
        Dim result As Boolean = False
        ActDate = CDate(Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = Dates.DateTime.GetServerDateTime("HH24MISS", True)
        Dim Sql As String
        Dim dbe As New DbExecute
        If dbe.OpenConn Then
            Dim oCmd As OracleCommand = dbe.Conn.CreateCommand
            Dim oTrans As OracleTransaction = dbe.Conn.BeginTransaction

            oCmd.Transaction = oTrans
            Try
                Sql = " update lib_ptofficer set "
                Sql += " username = :username,"
                ' An empty Password keeps the stored password. The parameter below is skipped
                ' under the same test, so positional binding still lines up with the placeholders.
                If Password <> "" Then
                    Sql += " password = :password,"
                End If
                Sql += " lockflag = :lockflag,"
                Sql += " offgrpid = :offgrpid,"
                Sql += " officerstatus = :officerstatus"
                Sql += " where officerid = :officerid"
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":username", CObj(Username))
                If Password <> "" Then
                    oCmd.Parameters.Add(":password", CObj(Password))
                End If
                oCmd.Parameters.Add(":lockflag", CObj(Lockflag))
                oCmd.Parameters.Add(":offgrpid", CObj(OfficerGroupID))
                oCmd.Parameters.Add(":officerstatus", CObj(officerstatusID))
                oCmd.Parameters.Add(":officerid", CObj(officerID))
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                Sql = "insert into lib_ptofficerhistory ( editedofficerid, actdate, acttime, officerid, actionid)"
                Sql += " values ( :editedofficerid, :actdate, :acttime, :officerid, :actionid)"
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":editedofficerid", CObj(officerID))
                oCmd.Parameters.Add(":actdate", CObj(ActDate))
                oCmd.Parameters.Add(":acttime", CObj(ActTime))
                oCmd.Parameters.Add(":officerid", CObj(Member.Users.UserID))
                oCmd.Parameters.Add(":actionid", CObj("2")) 'Action = Update
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                oTrans.Commit()

                dbe.CloseConn()
                result = True

            Catch ex As Exception
                oTrans.Rollback()
                result = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbe.CloseConn()
            End Try
        End If

        Return result
    End Function

    ''' <summary>
    ''' Marks the officer inactive by setting officerstatus to 0 instead of removing the row, and
    ''' logs the change in the history. The officer then drops out of every query here that filters
    ''' on status 1.
    ''' </summary>
    Public Function Delete() As Boolean
        Dim result As Boolean = False
        ActDate = CDate(Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = Dates.DateTime.GetServerDateTime("HH24MISS", True)
        Dim Sql As String

        Dim dbe As New DbExecute
        If dbe.OpenConn Then
            Dim oCmd As OracleCommand = dbe.Conn.CreateCommand
            Dim oTrans As OracleTransaction = dbe.Conn.BeginTransaction

            oCmd.Transaction = oTrans
            Try
                Sql = "update lib_ptofficer set officerstatus = '0'"
                Sql += " where officerid = :officerid"
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":officerid", CObj(officerID))
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                Sql = "insert into lib_ptofficerhistory ( editedofficerid, actdate, acttime, officerid, actionid)"
                Sql += " values ( :editedofficerid, :actdate, :acttime, :officerid, :actionid)"
                oCmd.Parameters.Clear()
                oCmd.Parameters.Add(":editedofficerid", CObj(officerID))
                oCmd.Parameters.Add(":actdate", CObj(ActDate))
                oCmd.Parameters.Add(":acttime", CObj(ActTime))
                oCmd.Parameters.Add(":officerid", CObj(Member.Users.UserID))
                oCmd.Parameters.Add(":actionid", CObj("1"))
                oCmd.CommandText = Sql
                oCmd.ExecuteNonQuery()

                oTrans.Commit()

                dbe.CloseConn()
                result = True
            Catch ex As Exception
                oTrans.Rollback()
                result = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbe.CloseConn()
            End Try
        End If

        Return result
    End Function
    ''' <summary>
    ''' Returns active groups plus a count column of their active officers. The inner query's filter
    ''' on o.officerstatus keeps only groups with at least one such officer; the outer left join and
    ''' nvl turn the rest into 0. If group A has three active officers and group B none, A gets 3
    ''' and B gets 0.
    ''' </summary>
    Public Shared Function getOfficergroupwithcount(Optional ByVal OFFGRPID As String = "") As DataTable
        Dim dt As New DataTable
        Dim Sql As String
        Dim DbExecute As New DbExecute

        Try
            Sql = " select r.*,nvl(v.countofficer ,0) count"
            Sql += " from lib_ptofficergroup r left join ("
            Sql += " select g.offgrpid,count(o.officerid) countofficer"
            Sql += " from lib_ptofficergroup g left join lib_ptofficer o on g.offgrpid = o.offgrpid"
            Sql += "  where  g.offgrpstatus = '1' and o.officerstatus = 1"
            Sql += "  group by g.offgrpid) v on r.offgrpid = v.offgrpid "
            Sql += " where r.offgrpstatus  = 1"

            If OFFGRPID <> "" Then
                Sql += " and r.offgrpid = :offgrpid"
                dt = DbExecute.GetRows(Sql, New SQLParam(":offgrpid", OFFGRPID, OracleDbType.Varchar2, 100))
            Else
                ' Rows are sorted by group name only when all groups are listed.
                Sql += " order by offgrpname"
                dt = DbExecute.GetRows(Sql)
            End If

            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 8, "1") + vbNewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 8, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt
    End Function
End Class
