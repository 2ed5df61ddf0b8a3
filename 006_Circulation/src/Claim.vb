' Keeps per-user, per-item reminder counts in lib_claim and logs every change to lib_claimhistory.
' An instance is bound to one claim type through its constructor and FindClaim creates or raises
' the count, while the shared ClearClaim resets a count to zero without an instance. Both do their
' reads and writes in one transaction, take an exclusive lock on the history table to hand out the
' next id as the current maximum plus one, and report failures in a message box instead of raising
' them.
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public Class Claim

#Region "Property"
    '1. OverDue
    '2. LostItem
    '3. Fine
    Enum eClaimType
        ''' <summary>
        ''' The values match the integers stored in claimtype, so passing eClaimType.Fine to the
        ''' constructor stores 3.
        ''' </summary>
        Overdue = 1
        LostItem = 2
        Fine = 3
    End Enum
    Const FormID As Integer = 0
#End Region

#Region "Variable"
    Private strSQL As String
    ''' <summary>
    ''' Defaults to 1, Overdue, but the only constructor always overwrites it with the value passed
    ''' in.
    ''' </summary>
    Private claimtype As Integer = 1

#End Region

#Region "Constructor"
    Sub New(ByVal type As Integer)
        claimtype = type
    End Sub
#End Region

    ''' <summary>
    ''' Returns the reminder count. The first call for a user, item and type creates the row at 1
    ''' whatever plusClaimTime says; later calls add one only when plusClaimTime is True. Returns 0
    ''' when the connection does not open or the work is rolled back.
    ''' </summary>
    Public Function FindClaim(ByVal userid As String, ByVal itemid As String, ByVal plusClaimTime As Boolean) As Integer
        Dim times As Integer = 0
        Dim isUpdateClaim As Boolean = False
        Dim rowExists As Boolean = False
        ' Splits the server time into the date at index 0 and the time at index 1 for the history
        ' row.
        Dim fidate As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn Then
                Dim comm As OracleClient.OracleCommand = .Conn.CreateCommand
                Dim Myreader As OracleClient.OracleDataReader
                Dim oraTran As OracleClient.OracleTransaction = .Conn.BeginTransaction

                comm.Transaction = oraTran
                Try
                    '1. Check Existing
                    strSQL = "select nvl(times,0) times "
                    strSQL &= " from lib_claim  "
                    strSQL &= " where(userid=:userid )"
                    strSQL &= " and(itemid=:itemid)"
                    strSQL &= " and(claimtype=:claimtype)"

                    ' Parameters are added in the order their placeholders appear; the managed
                    ' Oracle provider binds by position unless BindByName is set, so each Add
                    ' sequence here must follow its SQL text.
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":userid", userid)
                    comm.Parameters.Add(":itemid", itemid)
                    comm.Parameters.Add(":claimtype", claimtype.ToString)

                    comm.CommandText = strSQL
                    Myreader = comm.ExecuteReader
                    ' Only the first row is read; a row whose times is null comes back as 0
                    ' through nvl but still counts as existing.
                    If Myreader.Read Then
                        rowExists = True
                        times = CInt(Myreader.GetValue(0))
                    End If

                    '2. Insert Claim
                    If times = 0 Then
                        ' No row gives an insert at 1; an existing row with a null or zero count
                        ' gives an update to 1; both are logged whatever plusClaimTime says.
                        times = 1
                        If rowExists Then
                            strSQL = "update lib_claim set times= :times where userid= :userid and itemid= :itemid and claimtype= :claimtype"
                        Else
                            strSQL = "insert into lib_claim(times, userid, itemid, claimtype) values(:times, :userid, :itemid, :claimtype)"
                        End If
                        comm.Parameters.Clear()
                        comm.Parameters.Add(":times", times.ToString)
                        comm.Parameters.Add(":userid", userid)
                        comm.Parameters.Add(":itemid", itemid)
                        comm.Parameters.Add(":claimtype", claimtype.ToString)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                        isUpdateClaim = True
                    Else
                        '3. Update Claim
                        If plusClaimTime Then
                            ' A count of 2 with plusClaimTime False writes nothing and returns 2;
                            ' with True it becomes 3 and is logged.
                            times += 1
                            strSQL = "update lib_claim"
                            strSQL &= " set times= :times "
                            strSQL &= " where userid= :userid "
                            strSQL &= " and itemid= :itemid "
                            strSQL &= " and claimtype= :claimtype "

                            comm.Parameters.Clear()
                            comm.Parameters.Add(":times", times.ToString)
                            comm.Parameters.Add(":userid", userid)
                            comm.Parameters.Add(":itemid", itemid)
                            comm.Parameters.Add(":claimtype", claimtype.ToString)

                            comm.CommandText = strSQL
                            comm.ExecuteNonQuery()

                            isUpdateClaim = True
                        End If
                    End If

                    '4. Insert to ClaimHistory
                    If isUpdateClaim Then
                        ' Clears the parameters because the lock statement has no placeholders.
                        ' The exclusive lock, held until commit or rollback, stops another session
                        ' from reading the same maximum claimhisid before this insert, so two
                        ' writers cannot take the same id.
                        comm.Parameters.Clear()
                        comm.CommandText = "lock table lib_claimhistory in exclusive mode"
                        comm.ExecuteNonQuery()
                        strSQL = "insert into lib_claimhistory (claimhisid, claimdate, claimtime ,claimtype, userid, itemid ) "
                        strSQL &= " values ((select nvl(max(claimhisid),0)+1 from lib_claimhistory ), :claimdate, :claimtime ,:claimtype, :userid, :itemid) "
                        comm.Parameters.Clear()
                        comm.Parameters.Add(":claimdate", fidate(0))
                        comm.Parameters.Add(":claimtime", fidate(1))
                        comm.Parameters.Add(":claimtype", claimtype.ToString)
                        comm.Parameters.Add(":userid", userid)
                        comm.Parameters.Add(":itemid", itemid)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    End If

                    '5. Commit
                    oraTran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    oraTran.Rollback()
                    ' Zero tells the caller the work was rolled back, since a successful call
                    ' returns at least 1.
                    times = 0
                Finally
                    .CloseConn()
                End Try
            Else
                ' Without a connection no transaction exists; the helper's error text is shown and
                ' 0 is returned.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End With

        Return times
    End Function

    ''' <summary>
    ''' Shared, so it takes the claim type as an argument instead of using an instance's field.
    ''' </summary>
    Public Shared Function ClearClaim(ByVal claimtype As Integer, ByVal userid As String, ByVal itemid As String) As Boolean
        Dim times As Integer = 0
        Dim fidate As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn Then
                Dim comm As OracleClient.OracleCommand = .Conn.CreateCommand
                Dim oraTran As OracleClient.OracleTransaction = .Conn.BeginTransaction

                comm.Transaction = oraTran
                Try
                    Dim strSQL As String
                    '3. Update Claim
                    strSQL = "update lib_claim"
                    strSQL &= " set times= :times "
                    strSQL &= " where userid= :userid "
                    strSQL &= " and itemid= :itemid "
                    strSQL &= " and claimtype= :claimtype "

                    comm.Parameters.Clear()
                    ' Resets the count to 0; when no matching row exists the update changes
                    ' nothing, yet the history row is still written and True returned.
                    comm.Parameters.Add(":times", "0")
                    comm.Parameters.Add(":userid", userid)
                    comm.Parameters.Add(":itemid", itemid)
                    comm.Parameters.Add(":claimtype", claimtype.ToString)

                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    '4. Insert to ClaimHistory
                    comm.Parameters.Clear()
                    ' Uses the same table lock and max-plus-one id scheme as FindClaim.
                    comm.CommandText = "lock table lib_claimhistory in exclusive mode"
                    comm.ExecuteNonQuery()
                    strSQL = "insert into lib_claimhistory (claimhisid, claimdate, claimtime ,claimtype, userid, itemid ) "
                    strSQL &= " values ((select nvl(max(claimhisid),0)+1 from lib_claimhistory ), :claimdate, :claimtime ,:claimtype, :userid, :itemid) "
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":claimdate", fidate(0))
                    comm.Parameters.Add(":claimtime", fidate(1))
                    comm.Parameters.Add(":claimtype", claimtype.ToString)
                    comm.Parameters.Add(":userid", userid)
                    comm.Parameters.Add(":itemid", itemid)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    '5. Commit
                    oraTran.Commit()
                Catch ex As Exception
                    oraTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Returning from the Catch still runs the Finally block, so the connection
                    ' closes on failure too.
                    Return False
                Finally
                    .CloseConn()
                End Try
            Else
                ' The connection failure path shows the same 6.2 header as FindClaim and returns
                ' False.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End With

        Return True

    End Function

End Class
