' Builds and runs SQL queries that join acquisition units, budgets and the unit-policy rows
' linking them, filtered by upid and optionally by year. Each method writes its SQL into the
' shared strSQL field and runs it through a new DbExecute. The two upid string lookups return an
' empty string on any exception, while CurBudgetID shows a warning dialog instead.
Imports BelsaVik
Imports BelsaVik.Database
Public Class Budget
    ''' <summary>
    ''' Each method assigns it afresh before building its query, so it only ever holds the most
    ''' recently run SQL.
    ''' </summary>
    Dim strSQL As String = ""

    Function QueryBudgetNamebyUpid(upid As String, year As String) As DataTable
        Dim dbe As New DbExecute
        Dim query As New DataTable
        strSQL = "select u.unitid,a.unitnamethai,a.unitnameeng,a.unitcode,a.parentunit,"
        strSQL &= "u.budgetid,b.startdate,b.enddate,u.amount,b.year,u.status,u.userid,u.parentup,u.lendflag,u.transferflag"
        strSQL &= ",u.balancetemp,u.balance,u.upid,a.unitlevel,b.lastusedate,b.lasttransacdate"
        strSQL &= " from lib_acqunit a,lib_acqbudget b,lib_acqunitpolicy u"
        strSQL &= " where a.unitid=u.unitid"
        strSQL &= " and u.budgetid=b.budgetid"

        ' Each filter is added only for a non-empty argument; with upid and year both "", every
        ' joined unit-policy row is returned.
        If upid <> "" Then
            ' Doubling single quotes keeps the value inside the SQL string literal.
            strSQL &= " and u.upid='" & upid.Replace("'", "''") & "'"
        End If

        If year <> "" Then
            strSQL &= " and b.year='" & year.Replace("'", "''") & "'"
        End If
        query = dbe.GetRows(strSQL)
        Return query
    End Function
    Public Function GetBudgetNameByBudgetID(upid As String) As String
        Dim dbe As New DbExecute
        Try
            Dim strBudgetID As String = ""
            ' For "en", nvl falls back to the Thai name when the English one is null, and the
            ' alias keeps the column name the same as in the Thai branch.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select nvl(u.unitnameeng,u.unitnamethai) as unitnamethai from lib_acqbudget b,lib_acqunitpolicy uc,lib_acqunit u"
                strSQL &= " where b.budgetid=uc.budgetid and u.unitid=uc.unitid"
                strSQL &= " and uc.upid='" & upid.Replace("'", "''") & "'"
            Else
                strSQL = "select u.unitnamethai from lib_acqbudget b,lib_acqunitpolicy uc,lib_acqunit u"
                strSQL &= " where b.budgetid=uc.budgetid and u.unitid=uc.unitid"
                strSQL &= " and uc.upid='" & upid.Replace("'", "''") & "'"
            End If

            strBudgetID = dbe.GetResult(strSQL)
            GetBudgetNameByBudgetID = strBudgetID
        Catch ex As Exception
            GetBudgetNameByBudgetID = ""
        End Try
    End Function
    Public Function QueryCurrentBudgetID(upid As String) As String
        Dim dbe As New DbExecute
        Try
            Dim strBudgetID As String = ""

            ' Returns the linked budget's status column, not its id.
            strSQL = "select b.status from lib_acqbudget b,lib_acqunitpolicy uc"
            strSQL &= " where b.budgetid=uc.budgetid"
            strSQL &= " and uc.upid='" & upid.Replace("'", "''") & "'"


            strBudgetID = dbe.GetResult(strSQL)
            QueryCurrentBudgetID = strBudgetID
        Catch ex As Exception
            QueryCurrentBudgetID = ""
        End Try
    End Function
    Function CurBudgetID() As String
        Dim dbe As New DbExecute
        Try
            Dim strBudgetID As String = ""

            Dim Query As New DataTable
            strSQL = "select * from lib_acqbudget where status=1"
            query = dbe.GetRows(strSQL)
            ' With no budget of status 1, Rows(0) throws, so the catch shows the warning and the
            ' function returns Nothing.
            strBudgetID = query.Rows(0).Item("budgetid").ToString

            CurBudgetID = strBudgetID
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "โปรดตรวจสอบการตั้งค่างบประมาณก่อนทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
End Class
