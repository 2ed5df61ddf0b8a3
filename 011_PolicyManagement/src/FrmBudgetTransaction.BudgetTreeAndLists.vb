' This partial form class builds a budget tree and fills the detail, sub-budget, borrowing and
' transaction lists for the node the user selects. Every query goes through DbExecute using SQL
' built in the shared strSQL field. FillChild builds the tree top-down by parentup, and each
' node's image index comes from DrawIconColor, which reads BorrowingDetail, QueryPrevBorrowing and
' Borrowing. On selection, trvBudget_AfterSelect loads the node's detail through objPolicy, sums
' its sub-budgets and builds the path label, then calls Load_Lend, Load_Transfer and Load_APV,
' which read the _UPID it has just set. Each query method overwrites strSQL, so each method
' finishes running its own statement before it calls another query method.
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Convert
Partial Public Class FrmBudgetTransaction
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    ''' <summary>
    ''' Looks up the unit name of the policy row whose upid equals parentUP. If several rows match,
    ''' the last one read wins. No rows, or any exception, returns an empty string.
    ''' </summary>
    Private Function GetParentUnit(ByVal parentUP As String) As String
        Try
            Dim executedp As New DbExecute
            Dim unit As String = ""
            Dim arraybudget As New ArrayList

            strSQL = "select u.unitnamethai,uc.parentup"
            strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc"
            strSQL &= " where u.unitid = uc.unitid"
            strSQL &= " and uc.upid=" & parentUP
            Dim datap As New DataTable
            datap = executedp.GetRows(strSQL)
            If datap Is Nothing OrElse datap.Rows.Count = 0 Then
                Return ""
            Else
                For Each rowp As DataRow In datap.Rows
                    unit = rowp("unitnamethai").ToString
                Next
            End If
            Return unit
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Walks up the hierarchy from upid, adding one row per level to findroot in the order upid,
    ''' parentup, name, budgetid, unitid. It recurses on parentup until it reaches a row whose
    ''' parentup is "0". Only rows for curYear with status other than 2 are followed. For a node 15
    ''' under 7 under the root, findroot gets 15 and then 7.
    ''' </summary>
    Private Function GetRoot(ByVal upid As String) As DataTable
        strSQL = "select uc.parentup,uc.upid,uc.unitid,u.unitnamethai,uc.budgetid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b"
        strSQL &= " where uc.unitid=u.unitid and uc.status <> 2 And  b.budgetid=uc.budgetid and b.year = '" & curYear & "' And uc.upid = " & upid & " order by parentup"
        Dim budgetexecute As New DbExecute
        Dim data As New DataTable
        data = budgetexecute.GetRows(strSQL)
        If data Is Nothing OrElse data.Rows.Count = 0 Then
        Else
            For Each row As DataRow In data.Rows
                If row("parentup").ToString <> "0" Then
                    findroot.Rows.Add(row("upid").ToString, row("parentup").ToString, row("unitnamethai").ToString,
                                      row("budgetid").ToString, row("unitid").ToString)
                    ' Reassigning data does not disturb the running For Each, because the loop
                    ' still enumerates the original Rows collection. The method therefore returns
                    ' the table from the topmost level reached.
                    data = GetRoot(row("parentup").ToString)
                Else

                    findroot.Rows.Add(row("upid").ToString, row("parentup").ToString, row("unitnamethai").ToString, row("budgetid").ToString,
                                      row("unitid").ToString)
                End If
            Next
        End If
        Return data
    End Function

    Private Function GetChild(ByVal id As String) As String

    End Function

    ''' <summary>
    ''' Adds one child node under parent for each policy row of the given year whose parentup is IID
    ''' and whose status is not 2, ordered by unitid. It then recurses on each child's upid, so the
    ''' whole subtree is built depth first. The recursion ends only at levels with no children, and
    ''' the return value is always 0.
    ''' </summary>
    Function FillChild(ByVal parent As TreeNode, ByVal IID As String, ByVal year As String, ByVal curUnitid As String) As Integer
        ' Under the "en" culture the English name is aliased as unitnamethai, so the loop below
        ' reads a single column name in both languages.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.unitid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b"
            strSQL &= " where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & year & "' AND uc.status<>2 order by uc.unitid"
        Else
            strSQL = "SELECT U.UNITNAMETHAI,UC.UPID,UC.UNITID FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U,LIB_ACQBUDGET B WHERE U.UNITID=UC.UNITID AND UC.BUDGETID=B.BUDGETID AND UC.PARENTUP=" & IID & " AND B.YEAR='" & year & "' AND uc.status<>2  ORDER BY UC.UNITID"
        End If
        Dim budgetexecute As New DbExecute

        Dim dt As DataTable = budgetexecute.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                Dim IC As String = row("upid").ToString
                curUnitid = row("unitid").ToString
                ' The node's image and selected image both come from DrawIconColor, which runs
                ' several more queries for every node added.
                Dim newNode As New TreeNode(row("unitnamethai").ToString, DrawIconColor(IC), DrawIconColor(IC))
                newNode.Text = row("unitnamethai").ToString
                ' Tag holds the upid. trvBudget_AfterSelect reads it back to load the node's
                ' detail.
                newNode.Tag = row("upid").ToString
                newNode.SelectedImageIndex = DrawIconColor(IC)
                parent.Nodes.Add(newNode)
                newNode.Expand()
                FillChild(newNode, IC, year, curUnitid)
            Next
            Return 0
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns boramount summed per borrower, lender, year, recborrmoney, payflag and amount group
    ''' for one budget, where the borrower is the policy row's upid. Any exception returns Nothing
    ''' instead of a table.
    ''' </summary>
    Public Function BorrowingDetail(ByVal budgetid As String, ByVal unitid As String) As DataTable
        Dim data As New DataTable
        Dim executebor As New DbExecute
        Try

            strSQL = "select sum(br.boramount) as bramount,br.borrower,br.lender,b.year,uc.recborrmoney,br.payflag,uc.amount"
            strSQL &= " from lib_acqborrowing br,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
            strSQL &= "  where b.budgetid =" & budgetid
            ' An empty unitid drops the unit filter, so borrowings of every unit in the budget are
            ' included.
            If unitid <> "" Then
                strSQL &= " and u.unitid=" & unitid
            End If
            strSQL &= " and br.borrower=uc.upid"
            strSQL &= " and uc.budgetid=b.budgetid"
            strSQL &= " and uc.unitid=u.unitid"
            strSQL &= " group by br.borrower,br.lender,b.year,uc.recborrmoney,br.payflag,uc.amount"
            data = executebor.GetRows(strSQL)

        Catch ex As Exception
            Return Nothing

        End Try
        Return data
    End Function

    ''' <summary>
    ''' Takes the previous budget to be curBudgetid minus one (budget 12 gives 11). It finds the
    ''' unit's upid in that budget and returns the borrowings in which that upid was the lender. A
    ''' non-numeric curBudgetid makes CInt throw, which returns Nothing.
    ''' </summary>
    Private Function QueryPrevBorrowing(ByVal unit As String, ByVal curBudgetid As String) As DataTable
        Try
            Dim execute As New DbExecute
            Dim data As New DataTable
            Dim prevBudgetid As Integer
            prevBudgetid = CInt(curBudgetid) - 1
            Dim prevupid As String = ""

            strSQL = "select upid from lib_acqunitpolicy where budgetid=" & prevBudgetid & " and unitid=" & unit & ""
            prevupid = execute.GetResult(strSQL)


            strSQL = "select * from lib_acqborrowing where lender=" & prevupid & ""
            data = execute.GetRows(strSQL)
            Return data
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' type is spliced in as a column name. DrawIconColor passes "BORROWER" or "LENDER", so the
    ''' result is every borrowing where that side equals unit.
    ''' </summary>
    Private Function Borrowing(ByVal unit As String, ByVal type As String) As DataTable
        Dim data As New DataTable
        Dim executebor As New DbExecute
        Try
            strSQL = "select * from lib_acqborrowing where " & type & "=" & unit & ""
            data = executebor.GetRows(strSQL)
        Catch ex As Exception
            Return Nothing
        End Try
        Return data
    End Function
    ''' <summary>
    ''' Maps a upid to an image index of 0, 2, 3, 4 or 5. The choice depends on the policy status,
    ''' whether the unit borrows in this budget, whether it lent in the previous budget, its amount,
    ''' and the payflag. If any exception occurs, including a upid with no policy row, Return is
    ''' never reached and the Integer default 0 is returned.
    ''' </summary>
    Private Function DrawIconColor(ByVal upid As String) As Integer
        Try
            Dim executed As New DbExecute
            Dim finalstatus As Integer
            Dim amount As Double = 0
            Dim data As New DataTable()
            Dim payflag As Integer = 0
            Dim amount1 As Double = 0
            Dim datap As New DataTable

            strSQL = "select * from lib_acqunitpolicy where upid='" & upid & "'"
            datap = executed.GetRows(strSQL)

            ' Status "0" branch: with no borrowing, a zero amount gives 2 and a nonzero amount
            ' gives 0. Previous-year lending gives 4 in that case. With borrowing and no previous
            ' lending the result is 3 or 5 by payflag. With both, the result is 4 or 0 by amount.
            If datap.Rows(0)("status").ToString = "0" Then
                data = BorrowingDetail(datap.Rows(0)("budgetid").ToString, datap.Rows(0)("unitid").ToString)
                If data Is Nothing OrElse data.Rows.Count = 0 Then
                    amount1 = CDbl(datap.Rows(0)("amount").ToString)
                    Dim datab As New DataTable()
                    datab = QueryPrevBorrowing(datap.Rows(0)("unitid").ToString, datap.Rows(0)("budgetid").ToString)
                    If datab Is Nothing OrElse datab.Rows.Count = 0 Then
                        If amount1 = 0 Then
                            finalstatus = 2
                        Else
                            finalstatus = 0
                        End If
                    Else
                        finalstatus = 4
                    End If
                Else

                    Dim datab As New DataTable()
                    datab = QueryPrevBorrowing(datap.Rows(0)("unitid").ToString, datap.Rows(0)("budgetid").ToString)
                    If datab Is Nothing OrElse datab.Rows.Count = 0 Then

                        ' Only the last row's payflag survives the loop. With rows whose payflag
                        ' is 1 and then 0, the result is 3.
                        For Each row As DataRow In data.Rows
                            amount = CDbl(row("bramount").ToString)
                            payflag = CInt(row("payflag").ToString)
                        Next
                        If payflag = 0 Then
                            finalstatus = 3
                        Else
                            finalstatus = 5
                        End If
                    Else
                        amount1 = CDbl(datap.Rows(0)("amount").ToString)
                        If amount1 = 0 Then
                            finalstatus = 4
                        Else
                            finalstatus = 0
                        End If
                    End If
                End If

            Else

                ' Other statuses: a unit that borrows gets 3 or 5 from the last payflag, and 3
                ' when BorrowingDetail finds nothing. A unit that only lends gets 4, and a unit
                ' with neither gets 0.
                Dim datac As New DataTable
                datac = Borrowing(upid, "BORROWER")
                If datac Is Nothing OrElse datac.Rows.Count = 0 Then
                    Dim datad As New DataTable
                    datad = Borrowing(upid, "LENDER")
                    If datad Is Nothing OrElse datad.Rows.Count = 0 Then
                        finalstatus = 0
                    Else
                        finalstatus = 4
                    End If
                Else
                    Dim dataz As New DataTable
                    dataz = BorrowingDetail(datap.Rows(0)("budgetid").ToString, datap.Rows(0)("unitid").ToString)
                    If dataz Is Nothing OrElse dataz.Rows.Count = 0 Then
                        finalstatus = 3
                    Else
                        For Each row As DataRow In dataz.Rows
                            amount = CDbl(row("bramount").ToString)
                            payflag = CInt(row("payflag").ToString)
                        Next
                        If payflag = 0 Then
                            finalstatus = 3
                        Else
                            finalstatus = 5
                        End If
                    End If
                End If
            End If
            Return finalstatus
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Removes the rows of the form's dt whose NodeID equals the selected node's Name, removing the
    ''' selected tree node once per matching row. It then rebinds dgvSubbudget to dt.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs)
        Dim row As DataRow
        Dim foundrow() As DataRow = dt.Select("NodeID='" & trvBudget.SelectedNode.Name.ToString & "'")
        For Each row In foundrow
            dt.Rows.Remove(row)
            trvBudget.SelectedNode.Remove()
        Next
        dgvSubbudget.DataSource = dt
    End Sub
    ''' <summary>
    ''' The local dt shadows the form-level dt that btnDelete_Click edits. Any exception is
    ''' swallowed, which can leave the controls partly updated.
    ''' </summary>
    Private Sub trvBudget_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvBudget.AfterSelect
        Try
            Dim dt As New DataTable
            Dim accummoney As Double = 0
            Dim lendmoney As String = ""
            Dim transfermoney As String = ""
            Dim recborrmoneye As String = ""
            Dim rectransfmoney As String = ""
            _UPID = e.Node.Tag
            dt = objPolicy.GetBudgetDetail(False, "UPID", _UPID)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                ' Each detail row overwrites the text boxes and fields, so the last row wins.
                ' accummoney keeps adding the sub-budget amounts queried inside every iteration.
                For Each row As DataRow In dt.Rows
                    _STATUS = row("status").ToString
                    txtYear.Text = row("year").ToString
                    txtNameTH.Text = row("unitnamethai").ToString
                    txtNameENG.Text = row("unitnameeng").ToString
                    txtCode.Text = row("unitcode").ToString
                    txtAmount.Text = CDbl(row("amount").ToString).ToString("#,##0.00")
                    txtBalance.Text = CDbl(row("balance").ToString).ToString("#,##0.00")
                    txtBalanceTemp.Text = CDbl(row("balancetemp").ToString).ToString("#,##0.00")
                    txtApprover.Text = objPolicy.GetUserNameByMemberid(row("userid").ToString)
                    txtPatron.Text = objPolicy.GetUserNameByOfficerid(row("officerid").ToString)
                    PatronId = row("officerid").ToString
                    _approver = row("userid").ToString
                    UserID = row("userid").ToString
                    dtpStart.Value = BelsaVik.Dates.DateTime.Format(row("startdate").ToString, "/")
                    dtpEnd.Value = BelsaVik.Dates.DateTime.Format(row("enddate").ToString, "/")
                    dtpLastuse.Value = BelsaVik.Dates.DateTime.Format(row("LASTUSEDATE").ToString, "/")
                    _ParentUP = row("parentup").ToString
                    _unitid = row("unitid").ToString
                    _level = CInt(row("unitlevel").ToString)
                    lendmoney = row("LENDMONEY").ToString
                    transfermoney = row("TRANSFERMONEY").ToString
                    recborrmoneye = row("RECBORRMONEY").ToString
                    rectransfmoney = row("RECTRANSFMONEY").ToString
                    ckbTransfer.Checked = (row("transferflag").ToString = "1")
                    _UPID = row("upid").ToString


                    Dim dt2 As New DataTable
                    dt2 = objPolicy.QuerySubBudget(row("year").ToString, e.Node.Tag)
                    dgvSubbudget.DataSource = dt2
                    For i As Integer = 0 To dt2.Rows.Count - 1
                        ' Each amount is rounded to two decimals by formatting and parsing it back
                        ' before adding. For example, 1234.567 and 100.004 become 1234.57 and
                        ' 100.00, giving 1334.57.
                        accummoney += CDbl(CDbl(dt2.Rows(i)("amount").ToString).ToString("#,##0.00"))

                    Next

                Next
                lblMoney.Text = accummoney.ToString("#,##0.00")
            End If


            Dim dt1 As New DataTable
            dt1 = objPolicy.QueryBudgetPath(e.Node.Tag)
            ' The path joins names in QueryBudgetPath's row order with " > " between them but not
            ' after the last. Rows A, B and C give "A > B > C".
            lblPath.Text = ""
            For i As Integer = 0 To dt1.Rows.Count - 1
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    lblPath.Text &= dt1.Rows(i)("unitnameeng").ToString
                Else
                    lblPath.Text &= dt1.Rows(i)("unitnamethai").ToString
                End If

                If i <> dt1.Rows.Count - 1 Then 'แตกต่าง
                    lblPath.Text &= " > "
                End If
            Next


            ' These loaders read _UPID, so they run only after the detail loop has set it.
            Load_Lend(False, "")
            Load_Transfer(False, "")
            Load_APV()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lists borrowings where the selected node is the lender and borstatus is 0. Subqueries fetch
    ''' the unit name of each side, and the added status column gets a localized message. Even after
    ''' an exception, the grid is bound to whatever data holds.
    ''' </summary>
    Private Sub Load_APV()
        Dim data As New DataTable
        Dim execute As New DbExecute
        Try
            strSQL = "select br.borid , br.borrower,br.lender,(select u.unitnamethai from lib_acqunit u,lib_acqunitpolicy uc where u.unitid=uc.unitid and uc.upid=br.borrower) as uborrower"
            strSQL &= " ,(select u.unitnamethai from lib_acqunit u,lib_acqunitpolicy uc where u.unitid=uc.unitid and uc.upid=br.lender) as ulender"
            strSQL &= ",br.boramount,br.borcode,br.bortype,br.bordate,br.bortime,br.officerid,br.borstatus,br.payflag"
            strSQL &= " from lib_acqborrowing br"
            strSQL &= " where br.borstatus = 0"
            strSQL &= " and br.lender=" & _UPID
            ' Only bortime is descending: rows run by date ascending, and within one date by time
            ' descending.
            strSQL &= " order by br.bordate,br.bortime desc"
            data = execute.GetRows(strSQL)
            data.Columns.Add("status", GetType(String))
            With data
                For i As Integer = 0 To data.Rows.Count - 1
                    .Rows(i)("borDATE") = objPolicy.ConvertLongDate(.Rows(i)("borDATE").ToString)
                    If .Rows(i)("borstatus").ToString = "0" Then
                        .Rows(i)("STATUS") = getMessage("รออนุมัติ")
                    End If
                Next
            End With
        Catch ex As Exception

        End Try
        dgvAPV.DataSource = data
    End Sub
    ''' <summary>
    ''' Loads transactions of types 7, 8, 12 and 13 into dgvLend. With search False, only the
    ''' selected _UPID is shown. With search True, every unit is shown within the picker date range.
    ''' The added paystatus column is left empty here.
    ''' </summary>
    Private Sub Load_Lend(ByVal search As Boolean, ByVal docid As String)
        Dim data As New DataTable
        Try
            strSQL = "select distinct b.budgetid ,"
            strSQL &= "  ts.acqtstdate,"
            strSQL &= " ts.acqtsttime,"
            strSQL &= " u.unitnamethai,"
            strSQL &= " ts.balancestart,"
            strSQL &= " ts.realamount,"
            strSQL &= " ts.realbalance,"
            strSQL &= " ts.tempamount,"
            strSQL &= " ts.tempbalance,"
            strSQL &= " uc.balancetemp,"
            strSQL &= " ts.note,ts.tstypeid,"
            strSQL &= "  ts.acqtstdocno "
            strSQL &= " from lib_acqunit u ,"
            strSQL &= "   lib_acqbudget b ,"
            strSQL &= "   lib_acqtransaction ts ,"
            strSQL &= " lib_acqunitpolicy uc"
            strSQL &= "    where ts.budgetid = b.budgetid"
            strSQL &= " and u.unitid   =ts.unitid"
            strSQL &= " and uc.budgetid=ts.budgetid"
            strSQL &= " and uc.unitid  =u.unitid"
            strSQL &= " and uc.budgetid=b.budgetid"
            strSQL &= " and ts.tstypeid in(7,8,12,13)"

            If Not search Then
                strSQL &= " and ts.upid=" & _UPID
            End If
            If search Then
                ' Dates are compared as yyyyMMdd strings, which sort the same way as the calendar.
                ' BETWEEN includes both end dates.
                strSQL &= " and ts.acqtstdate between '" & DateTimePicker1.Value.ToString("yyyyMMdd") & "' and '" & DateTimePicker2.Value.ToString("yyyyMMdd") & "'"
            End If
            strSQL &= " order by ts.acqtstdate,ts.acqtsttime desc"
            Dim execute As New DbExecute
            data = execute.GetRows(strSQL)
            data.Columns.Add("paystatus", GetType(String))
            With data
                For i As Integer = 0 To data.Rows.Count - 1
                    ' Dates are converted for display after the query, so the ORDER BY has already
                    ' run on the stored values.
                    .Rows(i)("ACQTSTDATE") = objPolicy.ConvertLongDate(.Rows(i)("ACQTSTDATE").ToString)
                Next
            End With
        Catch ex As Exception

        End Try
        ' dgvLend is filled row by row rather than through DataSource. An empty or failed query
        ' just clears it.
        If data.Rows.Count > 0 Then
            dgvLend.Rows.Clear()
            With data
                For i As Integer = 0 To data.Rows.Count - 1
                    ' Values must follow dgvLend's column order: checkbox, 1-based row number, the
                    ' first six characters of the document number, date, amounts, paystatus, type
                    ' id and the full document number. A document number shorter than six
                    ' characters throws here, outside the Try. The row is filled before it is
                    ' added (Mono's Rows.Add(values) adds it first, and SelectionChanged then
                    ' failed on its empty cells).
                    Dim lendRow As New DataGridViewRow
                    lendRow.CreateCells(dgvLend, CStr(False),
                                      (i + 1).ToString,
                                       .Rows(i)("ACQTSTDOCNO").ToString.Substring(0, 6),
                                       .Rows(i)("ACQTSTDATE").ToString,
                                       CDbl(.Rows(i)("balancestart").ToString).ToString("#,##0.00"),
                                        .Rows(i)("note").ToString,
                                        CDbl(.Rows(i)("realamount").ToString).ToString("#,##0.00"),
                                                              CDbl(.Rows(i)("realbalance").ToString).ToString("#,##0.00"),
                                                              CDbl(.Rows(i)("tempamount").ToString).ToString("#,##0.00"),
                                                              CDbl(.Rows(i)("tempbalance").ToString).ToString("#,##0.00"),
                                                              .Rows(i)("paystatus").ToString,
                                                              .Rows(i)("TSTYPEID").ToString,
                                                              .Rows(i)("ACQTSTDOCNO").ToString
                                      )
                    dgvLend.Rows.Add(lendRow)

                Next
            End With
        Else
            dgvLend.Rows.Clear()
        End If


    End Sub


End Class
