' Copies the unit structure of a source budget into a target budget, after showing both budgets'
' years and status codes. Save checks the source budget's borrowing detail and, if there is any,
' asks for confirmation through DlgBorrowingDetail. It then runs GetPastBudget, which inserts the
' units into the target budget inside one Oracle transaction, and marks the target budget with
' COPYFLAG=1. Top-level rows (PARENTUP=0) are copied before child rows, so each child can be
' linked to the new UPID of its parent. Every method overwrites the shared strSQL field.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports PolicyManagement.lib4.LibPolicy.clsBorrowing

Public Class DlgCopyBudgetStruct2
    Const FormID = 138
    ''' <summary>
    ''' Shared by every method, and each query overwrites it, so its value is meaningful only right
    ''' after it is assigned.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objPolicy As New AcqPolicy()
    Dim _sourceBudgetid As Integer = 0
    ''' <summary>
    ''' Kept as a string because it is concatenated into INSERT and SELECT text and also bound as a
    ''' Varchar2 parameter.
    ''' </summary>
    Dim _targetBudgetid As String = ""
    Dim _sourceStatus As String = ""

    ''' <summary>
    ''' Status codes arrive as strings "0" to "3". Any other value checks no radio button in code,
    ''' so the designer defaults stay. This class never reads the radio buttons back, so they only
    ''' display the statuses.
    ''' </summary>
    Sub New(ByVal sourceYear As String, ByVal sourceBudgetid As Integer, ByVal sourceStatus As String, ByVal targetYear As String, ByVal targetBudgetid As String, ByVal targetStatus As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _sourceBudgetid = sourceBudgetid
        _targetBudgetid = targetBudgetid
        _sourceStatus = sourceStatus
        txtSourceYear.Text = sourceYear
        txtTargetYear.Text = targetYear

        Select Case sourceStatus
            Case "0"
                rdnSwait.Checked = True
            Case "1"
                rdnSopen.Checked = True
            Case "2"
                rdnSclose.Checked = True
            Case "3"
                rdnSbefore.Checked = True
        End Select

        Select Case targetStatus
            Case "0"
                rdnTwait.Checked = True
            Case "1"
                rdnTopen.Checked = True
            Case "2"
                rdnTclose.Checked = True
            Case "3"
                rdnTbefore.Checked = True
        End Select
    End Sub

    'View Structure
    Private Sub btnViewStruct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewStruct.Click
        ' Shows the source budget's structure modally; Using disposes the dialog once it closes.
        Using dlgViewSourceStruct As New DlgBudgetStruct(txtSourceYear.Text, _sourceBudgetid, _sourceStatus)
            dlgViewSourceStruct.ShowDialog()
        End Using
    End Sub

    'Cancel
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry, the same result the error path in Save sets.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    'Save
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim objType As New DbExecute()
            Dim dtDetail As New DataTable
            ' The empty second argument is passed as is. When no detail rows come back, the copy
            ' starts at once; otherwise the user has to confirm first.
            dtDetail = objPolicy.BorrowingDetail(_sourceBudgetid, "")
            If dtDetail Is Nothing OrElse dtDetail.Rows.Count = 0 Then
                'Start copy budget structure
                strSQL = "SELECT U.UNITID " & _
                         "FROM LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B,LIB_ACQUNIT U " & _
                         "WHERE UC.BUDGETID=" & _sourceBudgetid & " AND U.PARENTUNIT=0 AND UC.BUDGETID=B.BUDGETID " & _
                         "AND UC.UNITID=U.UNITID"
                ' Finds the unit in the source budget whose PARENTUNIT is 0 and passes it to
                ' GetPastBudget as oldpt.
                Dim unitid As String = objType.GetResult(strSQL)

                ' When GetPastBudget fails, it has already shown its own message, so Exit Sub
                ' leaves this dialog open.
                If GetPastBudget(_sourceBudgetid, _targetBudgetid, unitid) Then
                    strSQL = "UPDATE LIB_ACQBUDGET SET COPYFLAG=1 WHERE BUDGETID= :budgetid"
                    objType.Execute(strSQL, New SQLParam(":budgetid", _targetBudgetid, OracleDbType.Varchar2, 100))
                Else
                    Exit Sub
                End If
            Else
                ' Repeats the same copy steps, but only after the user accepts the borrowing
                ' detail with OK.
                Using dlgBD As New DlgBorrowingDetail(_sourceBudgetid)
                If dlgBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'Start copy budget structure
                    strSQL = "SELECT U.UNITID " & _
                             "FROM LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B,LIB_ACQUNIT U " & _
                             "WHERE UC.BUDGETID=" & _sourceBudgetid & " AND U.PARENTUNIT=0 AND UC.BUDGETID=B.BUDGETID " & _
                             "AND UC.UNITID=U.UNITID"
                    Dim unitid As String = objType.GetResult(strSQL)

                    If GetPastBudget(_sourceBudgetid, _targetBudgetid, unitid) Then
                        strSQL = "UPDATE LIB_ACQBUDGET SET COPYFLAG=1 WHERE BUDGETID= :budgetid"
                        objType.Execute(strSQL, New SQLParam(":budgetid", _targetBudgetid, OracleDbType.Varchar2, 100))
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                End Using
            End If
            ' Reached only when the copy ran. Closing the borrowing dialog without OK, or a copy that
            ' failed, leaves this dialog open.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Shows the error code and the exception text, then closes with Retry, so the caller
            ' sees the same result as Cancel.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = DialogResult.Retry
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Check if current unit level is the highest unit level
    ''' return supper (upid) of current unit level
    ''' </summary>
    Private Function GetCurrentParent(ByVal unitid As String, ByVal oldbudgetid As String, ByVal newbudgetid As String) As String
        Try
            Dim objTF As New DbExecute()
            ' The inner query gets the unit's UPID in the old budget, so pupid is that same UPID
            ' when the row exists.
            strSQL = "select upid from lib_acqunitpolicy where "
            strSQL += " upid=(select u.upid from lib_acqunitpolicy u where u.budgetid= :oldbudgetid and u.unitid= :unitid)"
            Dim pupid As String = objTF.GetResult(strSQL, New SQLParam(":oldbudgetid", oldbudgetid, OracleDbType.Varchar2, 100), New SQLParam(":unitid", unitid, OracleDbType.Varchar2, 100))
            strSQL = "select upid from lib_acqunitpolicy where "
            strSQL += " upid= :upid and budgetid= :budgetid"
            ' The result is non-empty only if that same UPID is also a row of the new budget.
            Dim nupid As String = objTF.GetResult(strSQL, New SQLParam(":upid", pupid, OracleDbType.Varchar2, 100), New SQLParam(":budgetid", newbudgetid, OracleDbType.Varchar2, 100))
            Return nupid
        Catch ex As Exception
            ' Shows code 01.138.2.1. The function then returns Nothing, the default for String.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' copy the past budget status to the new budget
    ''' </summary>
    ''' <param name="OldBudget">the source budget id</param>
    ''' <param name="NewBudget">the target budget id</param>
    ''' <param name="oldpt">parent unit id</param>
    ''' <returns>Success or failure after executing the command</returns>
    Private Function GetPastBudget(ByVal OldBudget As Integer, ByVal NewBudget As String, ByVal oldpt As String) As Boolean
        Dim objTF As New DbExecute()
        Dim trans As OracleTransaction = Nothing
        Try
            ' Every insert and update below runs on objTF.Conn under one transaction, so the
            ' rollback in the Catch undoes the whole copy.
            If objTF.OpenConn Then
                Dim cmd As OracleCommand = objTF.Conn.CreateCommand
                trans = objTF.Conn.BeginTransaction
                cmd.Transaction = trans

                'copy parent unit
                Dim dtbParentUnitCopy As New DataTable
                ' Selects the top-level rows of the old budget that are not in status 2. The
                ' inserts reset AMOUNT, STATUS, BALANCE and BALANCETEMP to 0 and copy PARENTUP,
                ' which is 0 here.
                strSQL = "SELECT U.*,UC.*,B.*"
                strSQL += " FROM LIB_ACQUNIT U,LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B"
                strSQL += " WHERE U.UNITID = UC.UNITID"
                strSQL += " AND UC.BUDGETID=B.BUDGETID"
                strSQL += " AND UC.PARENTUP=0"
                strSQL += " AND B.BUDGETID =" & OldBudget
                strSQL += " and uc.status<>2"
                strSQL += " ORDER BY U.UNITLEVEL"
                Dim adpBorrowUnitCopy As New OracleDataAdapter(strSQL, objTF.Conn)
                adpBorrowUnitCopy.Fill(dtbParentUnitCopy)
                For Each dr As DataRow In dtbParentUnitCopy.Rows
                    ' Values are concatenated as literal text and UPID is not in the column list.
                    ' The new row's UPID is read back afterwards only for child rows.
                    strSQL = "INSERT INTO LIB_ACQUNITPOLICY(BUDGETID, UNITID, USERID, AMOUNT, STATUS, LENDFLAG, TRANSFERFLAG,PARENTUP,BALANCE,BALANCETEMP,OFFICERID,ROOTPARENT)"
                    strSQL += " VALUES(" & NewBudget & ", " & dr("unitid").ToString()
                    strSQL += " , " & dr("userid").ToString() & ", 0, 0"
                    strSQL += " , " & dr("lendflag").ToString() & ", " & dr("transferflag").ToString()
                    strSQL += " ," & dr("parentup").ToString() & ",0,0," & dr("officerid").ToString() & "," & dr("rootparent").ToString() & ")"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next
                'copy sub unit
                Dim dtbSubUnitCopy As New DataTable
                ' Because of the ORDER BY UNITLEVEL, rows with a lower UNITLEVEL are inserted into
                ' the new budget before rows with a higher one.
                strSQL = "SELECT U.*,UC.*,B.*"
                strSQL += " FROM LIB_ACQUNIT U,LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B"
                strSQL += " WHERE U.UNITID = UC.UNITID"
                strSQL += " AND UC.BUDGETID=B.BUDGETID"
                strSQL += " AND UC.PARENTUP<>0"
                strSQL += " AND B.BUDGETID =" & OldBudget
                strSQL += " and uc.status<>2"
                strSQL += " ORDER BY U.UNITLEVEL"
                Dim adpSubUnitCopy As New OracleDataAdapter(strSQL, objTF.Conn)
                adpSubUnitCopy.Fill(dtbSubUnitCopy)
                For Each dr As DataRow In dtbSubUnitCopy.Rows
                    strSQL = "INSERT INTO LIB_ACQUNITPOLICY(BUDGETID, UNITID, USERID, AMOUNT, STATUS, LENDFLAG, TRANSFERFLAG,PARENTUP,BALANCE,BALANCETEMP,OFFICERID,ROOTPARENT)"
                    strSQL += " VALUES(" & NewBudget & ", " & dr("unitid").ToString()
                    strSQL += " , " & dr("userid").ToString() & ", 0, 0"
                    strSQL += " , " & dr("lendflag").ToString() & ", " & dr("transferflag").ToString()
                    ' PARENTUP is written as 0 here and relinked by the update at the end of this
                    ' loop when the parent has a row in the new budget.
                    strSQL += " ,0,0,0," & dr("officerid").ToString() & "," & dr("rootparent").ToString() & ")"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    Dim reader As OracleDataReader

                    ' Takes the highest UPID of this unit in the new budget as the row just
                    ' inserted.
                    strSQL = "SELECT MAX(UPID) AS UPID FROM LIB_ACQUNITPOLICY WHERE BUDGETID= :budgetid AND UNITID= :unitid"
                    Dim uidsd As String = ""
                    cmd.CommandText = strSQL
                    ' These parameters are bound by name on the shared command. They are cleared
                    ' right after the read, so the concatenated commands that follow carry no
                    ' stale parameters.
                    cmd.Parameters.Add("budgetid", NewBudget)
                    cmd.Parameters.Add("unitid", dr("unitid").ToString())
                    reader = cmd.ExecuteReader()
                    If reader.HasRows Then
                        reader.Read()
                        uidsd = reader("upid").ToString()
                    End If
                    reader.Close()
                    cmd.Parameters.Clear()

                    ' The parent comes from the unit master table LIB_ACQUNIT, not from the old
                    ' budget's PARENTUP.
                    strSQL = "select parentunit from lib_acqunit where "
                    strSQL += " unitid=" & dr("unitid").ToString() & " "
                    Dim upunitid As String = ""
                    cmd.CommandText = strSQL
                    reader = cmd.ExecuteReader()
                    If reader.HasRows Then
                        reader.Read()
                        upunitid = reader("parentunit").ToString()
                    End If
                    reader.Close()

                    strSQL = "select upid from lib_acqunitpolicy where "
                    ' Example: child unit 45 has parentunit 12. If unit 12 already got UPID 900 in
                    ' the new budget and unit 45 just got UPID 901, the update below sets
                    ' PARENTUP=900 where UPID=901 and UNITID=45.
                    strSQL += " unitid=" & upunitid & " and budgetid=" & NewBudget & ""
                    ' Stays empty when the parent unit has no row in the new budget, and then
                    ' PARENTUP stays 0.
                    Dim updupid As String = ""
                    cmd.CommandText = strSQL
                    reader = cmd.ExecuteReader()
                    If reader.HasRows Then
                        reader.Read()
                        updupid = reader("upid").ToString()
                    End If
                    reader.Close()

                    ' A parent left out of the copy, for example one in status 2 in the old
                    ' budget, has no row in the new budget, so this update is skipped.
                    If updupid <> "" Then
                        strSQL = "update lib_acqunitpolicy set parentup=" & updupid & ""
                        strSQL += " where upid=" & uidsd & " and unitid=" & dr("unitid").ToString()
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' The commit happens only after both loops have finished. An exception at any
                ' earlier point reaches the rollback in the Catch.
                trans.Commit()
                objTF.CloseConn()
            End If

        Catch ex As Exception
            ' Rolls back and closes only when the connection is still open. After a failed commit
            ' or close, it just reports the error.
            If objTF.Conn IsNot Nothing AndAlso objTF.Conn.State = ConnectionState.Open Then
                If trans IsNot Nothing Then trans.Rollback()
                objTF.CloseConn()
            End If
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        ' Reached when the copy finished and when the connection did not open, so those paths
        ' return True.
        Return True
    End Function


End Class
