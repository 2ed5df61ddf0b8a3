Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The budget statuses of lib_acqbudget.status: 0 waiting for allocation, 1 in use, 2 closed.
''' </summary>
Public Enum Budget_Status
    รอจัดสรร = 0
    เปิดใช้งาน = 1
    ปิดงบประมาณ = 2
End Enum

''' <summary>
''' The acquisition budget policy: budget units per year (lib_acqunit, lib_acqunitpolicy,
''' lib_acqbudget), their tree, transactions, borrowing and transfers between units, and their
''' documents. It is AcqClass with the budget members; the members that return SQL text leave it to
''' the caller to run it on its own command, inside its transaction.
''' </summary>
Public Class AcqPolicy
    Inherits AcqClass

    Private Const FormID As Integer = 127
    Private strSQL As String = ""

    ''' <summary>
    ''' One budget unit as the budget forms fill it in before saving.
    ''' </summary>
    Public Class Budget
        Public Property BUDGETID As String = ""
        Public Property YEAR As String = ""
        Public Property UNITNAMETHAI As String = ""
        Public Property UNITNAMEENG As String = ""
        Public Property UNITCODE As String = ""
        Public Property PARENTUNIT As String = "0"
        Public Property APPROVERID As String = ""
        Public Property USERID As String = ""
        Public Property AMOUNT As String = "0"
        Public Property BALANCE As String = "0"
        Public Property BALANCETEMP As String = "0"
        Public Property STARTDATE As String = ""
        Public Property ENDDATE As String = ""
        Public Property LASTUPDATE As String = ""
        Public Property STATUS As String = "0"
        Public Property LENDFLAG As String = "0"
        Public Property TRANSFERFLAG As String = "0"
    End Class

    ''' <summary>The columns of one unit in one budget: the unit, its policy row and the budget.</summary>
    Private Const UnitColumns As String = "u.unitid,u.unitnamethai,u.unitnameeng,u.unitcode,u.parentunit,u.unitlevel," &
        "uc.upid,uc.budgetid,uc.userid,uc.officerid,uc.amount,uc.balance,uc.balancetemp,uc.status,uc.lendflag,uc.transferflag," &
        "uc.parentup,uc.rootparent,uc.lendmoney,uc.recborrmoney,uc.transfermoney,uc.rectransfmoney," &
        "b.year,b.code,b.startdate,b.enddate,b.lastupdate,b.lastusedate,b.lasttransacdate,b.responsibilityunit"
    Private Const UnitTables As String = " from lib_acqunit u, lib_acqunitpolicy uc, lib_acqbudget b where u.unitid = uc.unitid and uc.budgetid = b.budgetid"

    Private Function Rows(ByVal sql As String, ParamArray ByVal params() As SQLParam) As DataTable
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql, params)
        If dt Is Nothing Then dt = New DataTable
        Return dt
    End Function

    Private Function Result(ByVal sql As String, ParamArray ByVal params() As SQLParam) As String
        Dim db As New DbExecute
        Dim r = db.GetResult(sql, params)
        Return If(r Is Nothing, "", r.ToString)
    End Function

#Region "Budgets and units"
    ''' <summary>SQL listing the active locations (locationid, locationname), as AcqClass.Location.</summary>
    Public Function QueryLocation() As String
        Return Location()
    End Function

    ''' <summary>The budgets with the given status, newest year first (columns of lib_acqbudget).</summary>
    Public Function GetBudgetByStatus(ByVal status As Budget_Status) As DataTable
        Return Rows("select * from lib_acqbudget where status = :status order by year desc", New SQLParam(":status", CInt(status).ToString))
    End Function

    ''' <summary>
    ''' The details of units: key names the column (UPID, UNITID, BUDGETID) and value its value;
    ''' isAll True lists every unit of every budget instead.
    ''' </summary>
    Public Function GetBudgetDetail(ByVal isAll As Boolean, ByVal key As String, ByVal value As String) As DataTable
        strSQL = "select " & UnitColumns & UnitTables
        If isAll Then Return Rows(strSQL & " order by b.year, uc.upid")
        Select Case key.ToUpper
            Case "UNITID", "BUDGETID", "UPID"
                strSQL &= " and uc." & key.ToLower & " = :keyvalue"
            Case Else
                Return New DataTable
        End Select
        Return Rows(strSQL, New SQLParam(":keyvalue", value))
    End Function

    ''' <summary>The unit rows under one parent unit policy in a year.</summary>
    Public Function QuerySubBudget(ByVal year As String, ByVal upid As String) As DataTable
        Return Rows("select " & UnitColumns & UnitTables & " and b.year = :year and uc.parentup = :upid and uc.status <> 2 order by uc.upid",
                    New SQLParam(":year", year), New SQLParam(":upid", upid))
    End Function

    ''' <summary>The units from the top of the tree down to upid, top first.</summary>
    Public Function QueryBudgetPath(ByVal upid As String) As DataTable
        Dim path As DataTable = Nothing
        Dim cur As String = upid
        Dim guard As Integer = 0
        Do While cur <> "" AndAlso cur <> "0" AndAlso guard < 50
            Dim dt = Rows("select " & UnitColumns & UnitTables & " and uc.upid = :upid", New SQLParam(":upid", cur))
            If dt.Rows.Count = 0 Then Exit Do
            If path Is Nothing Then path = dt.Clone
            path.ImportRow(dt.Rows(0))
            cur = dt.Rows(0)("parentup").ToString
            guard += 1
        Loop
        If path Is Nothing Then Return New DataTable
        Dim ordered = path.Clone
        For i As Integer = path.Rows.Count - 1 To 0 Step -1
            ordered.ImportRow(path.Rows(i))
        Next
        Return ordered
    End Function

    ''' <summary>A unit's row in the newest budget that holds it.</summary>
    Public Function QueryUnitByUnitID(ByVal unitid As String) As DataTable
        Return Rows("select " & UnitColumns & UnitTables & " and u.unitid = :unitid order by uc.budgetid desc", New SQLParam(":unitid", unitid))
    End Function

    ''' <summary>One unit policy row of a year (the year may be empty).</summary>
    Public Function QueryBudgetNamebyUpid(ByVal upid As String, ByVal year As String) As DataTable
        strSQL = "select " & UnitColumns & UnitTables & " and uc.upid = :upid"
        If year <> "" Then Return Rows(strSQL & " and b.year = :year", New SQLParam(":upid", upid), New SQLParam(":year", year))
        Return Rows(strSQL, New SQLParam(":upid", upid))
    End Function

    ''' <summary>The units of a budget a unit may borrow from: lending allowed, other than main.</summary>
    Public Function Query_Lend(ByVal main As String, ByVal budgetid As String, ByVal lang As String) As DataTable
        Dim name As String = If(lang.ToUpper = "EN", "u.unitnameeng", "u.unitnamethai")
        Return Rows("select u.unitid, " & name & " as unitnamethai from lib_acqunit u, lib_acqunitpolicy uc where u.unitid = uc.unitid" &
                    " and uc.budgetid = :budgetid and uc.unitid <> :main and uc.lendflag = 1 and uc.status <> 2 order by u.unitid",
                    New SQLParam(":budgetid", budgetid), New SQLParam(":main", main))
    End Function

    ''' <summary>The name of the unit of a unit policy, in the interface language.</summary>
    Public Function GetBudgetName(ByVal upid As String) As String
        Dim col As String = If(BelsaVik.LocalSettings.Default.SysCulture = "en", "unitnameeng", "unitnamethai")
        Return Result("select u." & col & " from lib_acqunit u, lib_acqunitpolicy uc where u.unitid = uc.unitid and uc.upid = :upid", New SQLParam(":upid", upid))
    End Function

    Public Function GetUnitidByUpid(ByVal upid As String) As String
        Return Result("select unitid from lib_acqunitpolicy where upid = :upid", New SQLParam(":upid", upid))
    End Function

    ''' <summary>The unit policy of a unit in another budget (the same unit carried to a new year).</summary>
    Public Function GetCurUpidByOldUnitid(ByVal budgetid As String, ByVal unitid As String) As String
        Return Result("select upid from lib_acqunitpolicy where budgetid = :budgetid and unitid = :unitid", New SQLParam(":budgetid", budgetid), New SQLParam(":unitid", unitid))
    End Function

    ''' <summary>True when no unit of the year holds this value in the column (UNITNAMETHAI, UNITNAMEENG, UNITCODE).</summary>
    Public Function CheckUnitname(ByVal value As String, ByVal column As String, ByVal year As String) As Boolean
        Return CheckUnitnameChild(value, column, year, "")
    End Function

    ''' <summary>As CheckUnitname, among the units under one parent unit (empty: the whole year).</summary>
    Public Function CheckUnitnameChild(ByVal value As String, ByVal column As String, ByVal year As String, ByVal parentunit As String) As Boolean
        Select Case column.ToUpper
            Case "UNITNAMETHAI", "UNITNAMEENG", "UNITCODE"
            Case Else
                Return True
        End Select
        ' The callers pass the value through ReTextToInsert, so quotes come doubled.
        strSQL = "select count(*)" & UnitTables & " and b.year = :year and uc.status <> 2 and lower(u." & column & ") = lower(:value)"
        Dim params As New List(Of SQLParam) From {New SQLParam(":year", year), New SQLParam(":value", value.Replace("''", "'"))}
        If parentunit <> "" Then
            strSQL &= " and u.parentunit = :parentunit"
            params.Add(New SQLParam(":parentunit", parentunit))
        End If
        Return Val(Result(strSQL, params.ToArray)) = 0
    End Function

    ''' <summary>SQL that lists the approver in lib_acqapprover for each budget where a unit names them.</summary>
    Public Function UpdateApprover(ByVal userid As String) As String
        Dim id As String = CLng(Val(userid)).ToString
        Return "insert into lib_acqapprover(userid, budgetid) select distinct uc.userid, uc.budgetid from lib_acqunitpolicy uc" &
               " where uc.userid = " & id & " and not exists (select 1 from lib_acqapprover a where a.userid = uc.userid and a.budgetid = uc.budgetid)"
    End Function

    ''' <summary>The budget sources in use (lib_acqbudgetsource).</summary>
    Public Function GetBudgetSource() As DataTable
        Return Rows("select bgsourceid, bgsourcename, bgsourcenameeng from lib_acqbudgetsource where nvl(useflag, '1') = '1' order by bgsourceid")
    End Function

    ''' <summary>
    ''' Copies the unit tree of one budget into another: top units first, then the others, linked
    ''' to their parents' new rows; amounts and balances start at 0.
    ''' </summary>
    Public Function GetPastBudget(ByVal OldBudget As String, ByVal NewBudget As String, ByVal oldpt As String) As Boolean
        Dim db As New DbExecute
        If Not db.OpenConn Then Return False
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim trans As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = trans
        Try
            Dim src As New DataTable
            strSQL = "select u.unitid, u.parentunit, uc.userid, uc.lendflag, uc.transferflag, uc.parentup, uc.officerid, uc.rootparent" &
                     " from lib_acqunit u, lib_acqunitpolicy uc where u.unitid = uc.unitid and uc.budgetid = " & CLng(Val(OldBudget)) &
                     " and uc.status <> 2 order by case when uc.parentup = 0 then 0 else 1 end, u.unitlevel, u.unitid"
            Using adp As New OracleDataAdapter(strSQL, db.Conn)
                adp.Fill(src)
            End Using
            For Each dr As DataRow In src.Rows
                Dim parentUp As String = "0"
                If dr("parentup").ToString <> "0" Then
                    cmd.CommandText = "select upid from lib_acqunitpolicy where budgetid = " & CLng(Val(NewBudget)) & " and unitid = " & CLng(Val(dr("parentunit").ToString))
                    Dim p = cmd.ExecuteScalar
                    parentUp = If(p Is Nothing OrElse IsDBNull(p), "0", p.ToString)
                End If
                cmd.CommandText = "insert into lib_acqunitpolicy(budgetid, unitid, userid, amount, status, lendflag, transferflag, parentup, balance, balancetemp, officerid, rootparent)" &
                    " values(" & CLng(Val(NewBudget)) & ", " & CLng(Val(dr("unitid").ToString)) & ", " & NumOrNull(dr("userid")) &
                    ", 0, 0, " & NumOrNull(dr("lendflag")) & ", " & NumOrNull(dr("transferflag")) & ", " & parentUp & ", 0, 0, " &
                    NumOrNull(dr("officerid")) & ", " & NumOrNull(dr("rootparent")) & ")"
                cmd.ExecuteNonQuery()
            Next
            trans.Commit()
            Return True
        Catch ex As Exception
            trans.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            db.CloseConn()
        End Try
    End Function

    Private Shared Function NumOrNull(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) OrElse v.ToString = "" Then Return "null"
        Return CDbl(v).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Tree"
    ''' <summary>
    ''' The legend of the budget tree: the location's colours (lib_acqsetting b_status1..6) painted
    ''' into the first six images of the list, one legend node each.
    ''' </summary>
    Public Sub Load_budgetColorSetting(ByVal trvNote As TreeView, ByVal imgIcon As ImageList)
        trvNote.Nodes.Clear()
        trvNote.ImageList = imgIcon
        Dim texts() As String = {"สามารถใช้งบประมาณได้", "ไม่สามารถใช้งบประมาณได้", "รอจัดสรรงบประมาณ", "ยืมงบประมาณได้", "ให้ยืมงบประมาณ", "ยืมงบประมาณ"}
        Dim dt = Rows("select * from lib_acqsetting where locationid = :locationid", New SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID))
        For i As Integer = 0 To texts.Length - 1
            If dt.Rows.Count > 0 AndAlso dt.Rows(0)("b_status" & (i + 1)).ToString <> "" Then
                Dim bm As New Bitmap(imgIcon.ImageSize.Width, imgIcon.ImageSize.Height)
                Using g As Graphics = Graphics.FromImage(bm)
                    g.FillEllipse(New SolidBrush(ColorTranslator.FromHtml(dt.Rows(0)("b_status" & (i + 1)).ToString)), 0, 0, bm.Width - 1, bm.Height - 1)
                End Using
                If i < imgIcon.Images.Count Then imgIcon.Images(i) = bm Else imgIcon.Images.Add(bm)
            End If
            trvNote.Nodes.Add(New TreeNode(BelsaVik.MessageLanguage.getMessage(GetType(AcqPolicy), texts(i)), i, i))
        Next
    End Sub

    ''' <summary>
    ''' The image of a unit in the tree: 3 it borrowed, this year or the year before, and has not
    ''' paid it all back (the budget screen's ยืมงบประมาณ repays or lists it), 5 what it borrowed is
    ''' paid back (คืนเงินยืม lists it), 2 nothing allocated to it yet, 4 it has lent money, 0 money
    ''' left, 3 nothing left but it may borrow, 1 nothing left.
    ''' </summary>
    Public Function BudgetIcon(ByVal dr As DataRow) As Integer
        Dim paid = Result("select min(nvl(br.payflag, 0)) from lib_acqborrowing br, lib_acqunitpolicy uc where br.borrower = uc.upid and uc.unitid = :unitid and uc.budgetid in (:budgetid, :before)",
                          New SQLParam(":unitid", dr("unitid").ToString), New SQLParam(":budgetid", dr("budgetid").ToString), New SQLParam(":before", CStr(Val(dr("budgetid").ToString) - 1)))
        If paid <> "" Then Return If(paid = "0", 3, 5)
        If Val(dr("amount").ToString) = 0 Then Return 2
        If Val(dr("lendmoney").ToString) > 0 Then Return 4
        If Val(dr("balance").ToString) > 0 AndAlso Val(dr("balancetemp").ToString) > 0 Then Return 0
        If dr("lendflag").ToString = "1" Then Return 3
        Return 1
    End Function

    ''' <summary>
    ''' Fills the tree with all the units of a year from the top units, each node's Tag its upid; the
    ''' node selected before stays selected. unitid is the caller's selected unit: the tree stays whole.
    ''' </summary>
    Public Sub LoadBudgetStruct(ByVal year As String, ByVal unitid As String, ByVal trv As TreeView, ByVal imgIcon As ImageList)
        Dim selected As String = If(trv.SelectedNode Is Nothing, "", CStr(trv.SelectedNode.Tag))
        trv.BeginUpdate()
        trv.Nodes.Clear()
        trv.ImageList = imgIcon
        Dim all = Rows("select " & UnitColumns & UnitTables & " and b.year = :year and uc.status <> 2 order by uc.upid", New SQLParam(":year", year))
        Dim name As String = If(BelsaVik.LocalSettings.Default.SysCulture = "en", "unitnameeng", "unitnamethai")
        Dim roots = all.Select("parentup = 0")
        Dim found As TreeNode = Nothing
        Dim add As Action(Of TreeNodeCollection, DataRow) = Nothing
        add = Sub(nodes, dr)
                  Dim icon = BudgetIcon(dr)
                  Dim n As New TreeNode(dr(name).ToString, icon, icon) With {.Tag = dr("upid").ToString}
                  nodes.Add(n)
                  If n.Tag.ToString = selected Then found = n
                  For Each child In all.Select("parentup = " & CLng(Val(dr("upid").ToString)))
                      add(n.Nodes, child)
                  Next
              End Sub
        For Each dr In roots
            add(trv.Nodes, dr)
        Next
        trv.ExpandAll()
        trv.EndUpdate()
        If found IsNot Nothing Then
            trv.SelectedNode = found
        ElseIf trv.Nodes.Count > 0 Then
            trv.SelectedNode = trv.Nodes(0)
        End If
    End Sub
#End Region

#Region "Transactions"
    ''' <summary>
    ''' SQL that adds one transaction of a unit policy: the last transaction's balances carried on
    ''' by the amount, signed and split into real and reserved money as lib_acqtransactiontype
    ''' says (NEGFLAG, INSERTTYPE). Comm must be the caller's open command, in its transaction.
    ''' </summary>
    Public Function INSERT_TRANSACTION(ByVal acqitem As String, ByVal upid As String, ByVal unitid As String, ByVal budgetid As String,
                                       ByVal amount As Double, ByVal type As String, ByVal docid As String, ByVal note As String,
                                       ByVal bgsourceid As String, ByRef Comm As OracleCommand) As String
        Dim tstype As New DataTable
        Using adp As New OracleDataAdapter("select * from lib_acqtransactiontype where tstypeid = " & CLng(Val(type)), Comm.Connection)
            adp.Fill(tstype)
        End Using
        Dim detail As String = "", negflag As String = "0", inserttype As String = "1"
        If tstype.Rows.Count > 0 Then
            detail = tstype.Rows(0)("tstypedetail").ToString
            negflag = tstype.Rows(0)("negflag").ToString
            inserttype = tstype.Rows(0)("inserttype").ToString
        End If
        Dim last As New DataTable
        Using adp As New OracleDataAdapter("select realbalance, tempbalance from lib_acqtransaction where acqtstid = (select max(acqtstid) from lib_acqtransaction where upid = " & CLng(Val(upid)) & ")", Comm.Connection)
            adp.Fill(last)
        End Using
        Dim balance As Double = 0, realbalance As Double = 0, tempbalance As Double = 0
        If last.Rows.Count > 0 Then
            realbalance = Val(last.Rows(0)("realbalance").ToString)
            tempbalance = Val(last.Rows(0)("tempbalance").ToString)
            balance = realbalance
        End If
        If negflag = "1" Then amount = -amount
        Dim realamount As Double = amount, tempamount As Double = amount
        Select Case inserttype
            Case "2"
                tempamount = 0
            Case "3"
                realamount = 0
        End Select
        realbalance += realamount
        tempbalance += tempamount
        Dim inv = Globalization.CultureInfo.InvariantCulture
        strSQL = "insert into lib_acqtransaction(unitid, upid, budgetid"
        If acqitem <> "" Then strSQL &= ", acqitemid"
        If bgsourceid <> "" Then strSQL &= ", bgsourceid"
        If docid <> "" Then strSQL &= ", acqtstdocno"
        strSQL &= ", acqtstdate, acqtsttime, balancestart, realamount, realbalance, tempamount, tempbalance, tstypeid, note)"
        strSQL &= " values(" & CLng(Val(unitid)) & ", " & CLng(Val(upid)) & ", " & CLng(Val(budgetid))
        If acqitem <> "" Then strSQL &= ", " & CLng(Val(acqitem))
        If bgsourceid <> "" Then strSQL &= ", " & CLng(Val(bgsourceid))
        If docid <> "" Then strSQL &= ", '" & docid.Replace("'", "''") & "'"
        strSQL &= ", '" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "', '" & GetServerTime() & "'"
        strSQL &= ", " & balance.ToString(inv) & ", " & realamount.ToString(inv) & ", " & realbalance.ToString(inv)
        strSQL &= ", " & tempamount.ToString(inv) & ", " & tempbalance.ToString(inv) & ", " & CLng(Val(type))
        strSQL &= ", '" & (detail & If(note <> "", "(" & note.Replace("''", "'") & ")", "")).Replace("'", "''") & "')"
        Return strSQL
    End Function

    ''' <summary>
    ''' SQL that moves a unit policy's balance by amount: temp takes it from the reserved balance,
    ''' real from the real balance, plus adds it to the reserved balance, plusreal to the real one.
    ''' </summary>
    Public Function UpdateBalance(ByVal upid As String, ByVal amount As Double, ByVal type As String, ByRef Comm As OracleCommand) As String
        Dim tb As New DataTable
        Using adp As New OracleDataAdapter("select balance, balancetemp from lib_acqunitpolicy where upid = " & CLng(Val(upid)), Comm.Connection)
            adp.Fill(tb)
        End Using
        Dim bal As Double = Val(tb.Rows(0)("balance").ToString)
        Dim temp As Double = Val(tb.Rows(0)("balancetemp").ToString)
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case type
            Case "temp"
                strSQL = "update lib_acqunitpolicy set balancetemp = " & (temp - amount).ToString(inv)
            Case "real"
                strSQL = "update lib_acqunitpolicy set balance = " & (bal - amount).ToString(inv)
            Case "plus"
                strSQL = "update lib_acqunitpolicy set balancetemp = " & (temp + amount).ToString(inv)
            Case "plusreal"
                strSQL = "update lib_acqunitpolicy set balance = " & (bal + amount).ToString(inv)
            Case Else
                strSQL = "update lib_acqunitpolicy set balancetemp = " & (temp - amount).ToString(inv)
        End Select
        strSQL &= " where upid = " & CLng(Val(upid))
        Return strSQL
    End Function

    ''' <summary>Borrowed money per borrower and lender in a budget (one unit, or all when unitid is empty).</summary>
    Public Function BorrowingDetail(ByVal budgetid As String, ByVal unitid As String) As DataTable
        strSQL = "select sum(br.boramount) as bramount, br.borrower, br.lender, b.year, uc.recborrmoney, br.payflag, uc.amount" &
                 " from lib_acqborrowing br, lib_acqbudget b, lib_acqunit u, lib_acqunitpolicy uc" &
                 " where b.budgetid = :budgetid and br.borrower = uc.upid and uc.budgetid = b.budgetid and uc.unitid = u.unitid and nvl(br.payflag, 0) = 0"
        Dim params As New List(Of SQLParam) From {New SQLParam(":budgetid", budgetid)}
        If unitid <> "" Then
            strSQL &= " and u.unitid = :unitid"
            params.Add(New SQLParam(":unitid", unitid))
        End If
        strSQL &= " group by br.borrower, br.lender, b.year, uc.recborrmoney, br.payflag, uc.amount"
        Return Rows(strSQL, params.ToArray)
    End Function

    ''' <summary>The next transfer number, six digits: the budget screens list a document by its first six characters.</summary>
    Public Function GenTransferID() As String
        Return (CLng(Val(Result("select nvl(max(tnfid), 0) from lib_acqtransfer"))) + 1).ToString("000000")
    End Function

    Public Function GenBorrowingID() As String
        Return (CLng(Val(Result("select nvl(max(borid), 0) from lib_acqborrowing"))) + 1).ToString("000000")
    End Function

    ''' <summary>SQL reading one parameter's value (lib_parameter.key, any case).</summary>
    Public Function GetParameter(ByVal key As String) As String
        Return "select value from lib_parameter where upper(key) = '" & key.ToUpper.Replace("'", "''") & "'"
    End Function

    ''' <summary>Whether a borrowing waits for approval (parameter BRAPVFLAG, "1") or is approved at once ("0").</summary>
    Public Function Get_BRAPVFLAG() As String
        Return Result(GetParameter("BRAPVFLAG"))
    End Function

    ''' <summary>The address budget files are downloaded from (lib_fileurl group Acquisition).</summary>
    Public Function GetFilePath() As String
        Return Result("select download from lib_fileurl where lower(groupname) = 'acquisition'")
    End Function
#End Region

#Region "Documents"
    ''' <summary>The document rows of a transfer or a borrowing (type "transfer" or "borrow").</summary>
    Public Function GetDocument(ByVal type As String, ByVal docname As String, ByVal isdoc As Boolean, Optional ByVal id As String = "", Optional ByVal vdid As String = "", Optional ByVal status As Integer = 0) As DataTable
        Dim isdoctmp As Integer = If(isdoc, 1, 2)
        Select Case type
            Case "transfer"
                Return QueryTransferDoc(docname, id, isdoctmp)
            Case "borrow"
                Return QueryBorrowDoc(docname, id, isdoctmp)
        End Select
        Return New DataTable
    End Function

    ''' <summary>
    ''' A transfer with the location's document template (docabb, e.g. transfer-TH, of type isdoc) and the names of
    ''' the officer, the two units and their approvers.
    ''' </summary>
    Public Function QueryTransferDoc(ByVal docname As String, ByVal tnfid As String, ByVal isdoc As Integer) As DataTable
        Return AddDocument(Rows("select t.* from lib_acqtransfer t where t.tnfid = :tnfid", New SQLParam(":tnfid", tnfid)), docname, isdoc, "transferor", "transferee")
    End Function

    ''' <summary>A borrowing with its document template, as QueryTransferDoc.</summary>
    Public Function QueryBorrowDoc(ByVal docname As String, ByVal borid As String, ByVal isdoc As Integer) As DataTable
        Return AddDocument(Rows("select br.* from lib_acqborrowing br where br.borid = :borid", New SQLParam(":borid", borid)), docname, isdoc, "lender", "borrower")
    End Function

    Private Function AddDocument(ByVal dt As DataTable, ByVal docname As String, ByVal isdoc As Integer, ByVal fromCol As String, ByVal toCol As String) As DataTable
        For Each c In {"docname", "subject", "body", "footer", "patron", "position", "tel", "fax", "officername", "fromname", "toname", "fromapprover", "toapprover"}
            If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, GetType(String))
        Next
        Dim tpl = Rows("select docname, subject, ""body"" as body, footer, patron, position, tel, fax from lib_acqdocumenttemplate where docabb = :docname and doctype = :doctype and locationid = :locationid",
                       New SQLParam(":docname", docname), New SQLParam(":doctype", isdoc.ToString), New SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID))
        For Each dr As DataRow In dt.Rows
            If tpl.Rows.Count > 0 Then
                For Each c In {"docname", "subject", "body", "footer", "patron", "position", "tel", "fax"}
                    dr(c) = tpl.Rows(0)(c).ToString
                Next
            Else
                dr("docname") = docname
            End If
            dr("officername") = GetUserNameByOfficerid(dr("officerid").ToString)
            dr("fromname") = GetBudgetName(dr(fromCol).ToString)
            dr("toname") = GetBudgetName(dr(toCol).ToString)
            dr("fromapprover") = GetUserNameByMemberid(Result("select userid from lib_acqunitpolicy where upid = :upid", New SQLParam(":upid", dr(fromCol).ToString)))
            dr("toapprover") = GetUserNameByMemberid(Result("select userid from lib_acqunitpolicy where upid = :upid", New SQLParam(":upid", dr(toCol).ToString)))
        Next
        Return dt
    End Function
#End Region
End Class
