' Lists officers whose lockflag is 1 and lets the user clear that flag. The constructor, Refresh
' and each timer tick all start the same background worker. The worker runs the locked-officer
' query off the UI thread, and its completion handler rebuilds the grid. Clicking the unlock
' column asks for confirmation, then updates the officer and writes a history row in one
' transaction. On success it starts the worker again to reload the list.
Imports System.Data.OleDb
Imports BelsaVik
Public NotInheritable Class FrmUserLock
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Second field of the "section.form.step.sub" code shown at the start of every error message
    ''' here.
    ''' </summary>
    Private Const formID As Integer = 5

#Region "Initial"
    Sub New()
        InitializeComponent()

        ' Fills the grid once straight away, so it does not stay empty until the first timer
        ' interval elapses.
        Timer1_Tick(Nothing, New EventArgs)

        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Reloads the data through the worker instead of only repainting the form.
    ''' </summary>
    Public Overrides Sub Refresh()
        Timer1_Tick(Nothing, New EventArgs)
    End Sub

#End Region

#Region "Function.."

    ''' <summary>
    ''' Runs on the worker thread. It shows a message and returns Nothing when the query fails with
    ''' error text. A Nothing result with empty error text also reaches the final return.
    ''' </summary>
    Private Function getOfficerLock() As DataTable
        '''Returns
        '''<remarks>
        ''' <para>null = error</para>
        ''' <para>System.Data.DataTable</para> 
        ''' </remarks>

        Dim exec As New BelsaVik.Database.DbExecute
        Dim strQuery As String = ""

        ' Each name column joins first and last name with one space, so a member with neither name
        ' yields " ", which the grid fill tests for. The left joins keep officers that have no
        ' member or group row.
        strQuery = "select a.username, b.fnamethai||' '||b.lnamethai nameth, b.fnameeng||' '||b.lnameeng nameen, a.officerid, c.offgrpname "
        strQuery &= "from lib_ptofficer a left join lib_ptmember b on a.memberid=b.memberid "
        strQuery &= "left join lib_ptofficergroup c on a.offgrpid=c.offgrpid "
        strQuery &= "where a.lockflag=1 order by lower(a.username)"
        Dim dt As DataTable = exec.GetRows(strQuery)

        If dt Is Nothing Then
            Dim msg = exec.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & Chr(13) & Chr(10) & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Returns True only after both statements commit. Any exception rolls back the update, so the
    ''' flag never changes without its history row.
    ''' </summary>
    Private Function unlockOfficer(ByVal officerid As String) As Boolean
        Dim exec As New BelsaVik.Database.DbExecute
        Dim strQuery As String = ""
        Dim state As Boolean
        With exec
            If .OpenConn(Nothing) Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = exec.Conn.CreateCommand
                Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction = exec.Conn.BeginTransaction
                cmd.Transaction = tran
                Try
                    strQuery = "update lib_ptofficer set lockflag=0 where officerid=:OfficerID "
                    cmd.CommandText = strQuery
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":OfficerID", officerid)
                    cmd.ExecuteNonQuery()

                    strQuery = "insert into lib_ptofficerhistory(editedofficerid, officerid, actionid) "
                    strQuery &= "values(:OfficerEdit, :OfficerID, :ActionID)"
                    cmd.CommandText = strQuery
                    cmd.Parameters.Clear()
                    ' Parameters are added in placeholder order, which matters because ODP.NET
                    ' binds by position unless BindByName is set. The unlocked officer goes into
                    ' editedofficerid and the logged-in user into officerid.
                    cmd.Parameters.Add(":OfficerEdit", officerid)
                    cmd.Parameters.Add(":OfficerID", BelsaVik.Member.Users.UserID)
                    cmd.Parameters.Add(":ActionID", "2")
                    cmd.ExecuteNonQuery()

                    tran.Commit()
                    exec.CloseConn(Nothing)
                    state = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "2") & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' A failed rollback is ignored so the connection is still closed and False is
                    ' still returned.
                    Try
                        tran.Rollback()
                    Catch rollbackEx As Exception
                    End Try
                    exec.CloseConn(Nothing)
                    state = False
                End Try
            Else
                ' Sub-code 1 marks a failed connection, while sub-code 2 marks a failed statement.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & Chr(13) & Chr(10) & exec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                state = False
            End If
        End With
        Return state
    End Function

#End Region

#Region "Form Event.."

    ''' <summary>
    ''' Skips the tick while a load is running, so loads never overlap or queue.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ''Automatic refresh
        If Not bgwServer.IsBusy Then bgwServer.RunWorkerAsync()
    End Sub

    Private Sub bgwServer_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwServer.DoWork
        e.Result = getOfficerLock()
    End Sub

    Private Sub bgwServer_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwServer.RunWorkerCompleted
        ' The form can be closed while the query is still running.
        If Me.IsDisposed Then Return
        ' A failed load leaves the previous rows on screen.
        If Not (e.Result Is Nothing) Then
            Dim dtRes As DataTable = CType(e.Result, DataTable)
            dgvOfficerLock.Rows.Clear()
            For Each row As DataRow In dtRes.Rows
                ' Falls back to the English name when both Thai parts are empty or null. For
                ' example, null || ' ' || null gives " ", so nameen is shown.
                If row.Item("nameth").ToString <> " " Then
                    dgvOfficerLock.Rows.Add(row.Item("username").ToString, _
                                            row.Item("nameth").ToString, _
                                            row.Item("officerid").ToString, _
                                            row.Item("offgrpname").ToString)
                Else
                    dgvOfficerLock.Rows.Add(row.Item("username").ToString, _
                                            row.Item("nameen").ToString, _
                                            row.Item("officerid").ToString, _
                                            row.Item("offgrpname").ToString)
                End If
            Next
        End If
    End Sub

    Private Sub dgvOfficerLock_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficerLock.CellClick
        ' Header clicks report -1 for the row or column.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        If e.ColumnIndex = ColUnlock.Index Then
            Dim username As String = CType(dgvOfficerLock.Rows(e.RowIndex).Cells("ColLockUser").Value, String)
            Dim officerid As String = CType(dgvOfficerLock.Rows(e.RowIndex).Cells("ColLockOfficer").Value, String)
            If MessageBox.Show(getMessage("ท่านต้องการยกเลิกการระงับสิทธิ์ผู้ใช้ ""{0}"" ใช่หรือไม่", username), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If unlockOfficer(officerid) Then
                    ' If a load is already running, this reload is skipped, and the next tick
                    ' shows the change.
                    If Not bgwServer.IsBusy Then bgwServer.RunWorkerAsync()
                End If
            End If
        End If
    End Sub

#End Region

End Class
