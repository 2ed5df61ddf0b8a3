' Lets a user pick one budget unit of a fiscal year from a tree, and hands that unit's figures
' back through read-only properties once the dialog closes with OK. The constructor shows the year
' and its budget status. Load_tree then adds the top-level units (parentup 0), and FillChild adds
' each unit's children depth-first, with one query per node. Selecting a tree node copies its
' cells, plus flags and names fetched from the database, into the private fields that the
' properties return. A second, flat grid is filled by LoadBudget only when a search runs; it lists
' the units under the current user's location, and two search options filter it in memory.
Imports System.Windows.Forms
Imports BelsaVik.Database

Public Class DlgSelectBudget2
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Used only as the second part of the error codes "06.&lt;formId&gt;.&lt;n&gt;.1" that the
    ''' catch blocks show, e.g. Load_tree reports 06.&lt;formId&gt;.3.1.
    ''' </summary>
    Dim formId As Integer = GlobalVar._DlgSelectBudget2
    ''' <summary>
    ''' Shared by every query builder and overwritten on each call. Each method runs its query
    ''' before calling another method that rebuilds it, as when FillChild recurses or LoadBudget
    ''' calls GetParentUnit, so the nesting never replaces a statement that is still needed.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Values of the unit last selected in the tree. Only tgvBudget_SelectionChanged writes them
    ''' and the public properties read them, so they keep their initial values until a node is
    ''' selected. Amounts are kept as the grid's formatted text, e.g. "1,234.50".
    ''' </summary>
    Dim UNITID As String = "", _
         USERID As String = "", _
         APPROVER As String = "", _
         UPID As String = "", _
         NAMEENG As String = "", _
         PARENTS As String = "", _
         NAMETHAI As String = "", _
         CODE As String = "", _
         MAINYEAR As String = "", _
         AMOUNT As String = "", _
         BALANCE As String = "", _
         BALANCETEMP As String = "", _
         statusFlag As String = "", _
         BUDGETID As String = "", _
         transferFlag As String, _
         lendFlag As String = ""

    ''' <summary>
    ''' Nothing until LoadBudget gets past the user's location check. It then holds the flat list
    ''' that search options 1 and 2 filter without another query.
    ''' </summary>
    Private displayDT As DataTable
    ''' <summary>
    ''' Year passed to the constructor. When non-empty, LoadBudget restricts the list to it, and a
    ''' double-click on the flat grid closes at once without the balance check.
    ''' </summary>
    Private sYear As String = ""
    Dim objClass As New AcqClass

    ''' <summary>
    ''' View mode lifts the status filter from every query and drops the zero-balance checks on OK
    ''' and tree double-click. Load_tree reads it, so it must be set before the tree loads.
    ''' </summary>
    Private _isView As Boolean

    ''' <summary>
    ''' sYear and _isView are assigned before Load_tree runs, because the labels and the tree's
    ''' queries read them. Search option 0 is selected so the search handlers start from a defined
    ''' index.
    ''' </summary>
    Public Sub New(year As String, Optional isView As Boolean = False)
        InitializeComponent()
        sYear = year
        cmbSearch.SelectedIndex = 0
        _isView = isView

        ' The texts are looked up through getMessage for the current culture and then filled in.
        lblYear.Text = getMessage("ปีงบประมาณ {0}", sYear)
        lblStatus.Text = getMessage("สถานะงบประมาณ {0}", getBudgetStatus(sYear))

        Load_tree(year)
    End Sub

    ''' <summary>
    ''' Maps the status column of lib_acqbudget for the year to one of three localized texts. "0"
    ''' and "1" each get their own text; any other value, such as an empty result, gets the third.
    ''' Quotes in the year are doubled, so 25'66 becomes 25''66 inside the SQL literal.
    ''' </summary>
    Private Function getBudgetStatus(year As String) As String
        Dim result As String = ""

        Dim db As New DbExecute
        strSQL = "select status from lib_acqbudget where year='" & Replace(year, "'", "''") & "'"
        Dim val As String = db.GetResult(strSQL)

        If val = "0" Then
            result = getMessage("รอจัดสรร")
        ElseIf val = "1" Then
            result = getMessage("ใช้งาน")
        Else
            result = getMessage("ปิด")
        End If

        Return result
    End Function

    ''' <summary>
    ''' Rebuilds the tree for a year from the root units (parentup 0), then lets FillChild add each
    ''' root's descendants. Any error is shown as code 06.&lt;formId&gt;.3.1, and the tree keeps
    ''' whatever was added before the error.
    ''' </summary>
    Public Sub Load_tree(year As String)
        Try
            ' With culture "en", the English unit name is aliased as unitnamethai, so the filling
            ' code below reads one column name for both languages.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.unitid,uc.parentup,uc.amount,uc.balance,uc.balancetemp," _
                                & "uc.userid,uc.status,u.unitcode,b.budgetid from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid " _
                                    & "and b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 "
                ' Outside view mode, only units with status 0 or 1 are listed.
                If _isView = False Then
                    strSQL += " and uc.status<>2 and uc.status in (1,0)"
                End If

                strSQL += "order by uc.unitid"
            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.unitid,uc.parentup,uc.amount,uc.balance,uc.balancetemp," _
                                & "uc.userid,uc.status,u.unitcode,b.budgetid from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid And uc.budgetid=b.budgetid " _
                                    & "And b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 "

                If _isView = False Then
                    strSQL += " and uc.status<>2 and uc.status in (1,0)"
                End If

                strSQL += "order by uc.unitid"
            End If

            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            tgvBudget.Nodes.Clear()

            For Each dr As DataRow In dt.Rows
                ' The query already restricts rows to parentup 0, so this check passes for every
                ' returned row.
                If CInt(dr("parentup")) = 0 Then
                    Dim IID As String = dr("upid").ToString
                    Dim treeNode As BelsaVik.TreeGridNode = tgvBudget.Nodes.Add("")
                    treeNode.Cells(ColName.Name).Value = dr("unitnamethai").ToString
                    ' Amounts are stored as formatted text, e.g. 1234.5 becomes "1,234.50".
                    ' tgvBudget_SelectionChanged and the OK checks read these strings back;
                    ' formatting and CDbl both use the current culture, so the round trip keeps
                    ' the value.
                    treeNode.Cells(Cola.Name).Value = CDbl(dr("amount").ToString).ToString("#,##0.00")
                    treeNode.Cells(Colb.Name).Value = CDbl(dr("balance").ToString).ToString("#,##0.00")
                    treeNode.Cells(Colbt.Name).Value = CDbl(dr("balancetemp").ToString).ToString("#,##0.00")
                    treeNode.Cells(Colupid2.Name).Value = dr("upid").ToString
                    treeNode.Cells(Colunit.Name).Value = dr("unitid").ToString
                    treeNode.Cells(Colapprove.Name).Value = dr("userid").ToString
                    treeNode.Cells(Colsts.Name).Value = dr("status").ToString
                    treeNode.Cells(Colbcode.Name).Value = dr("unitcode").ToString

                    treeNode.Cells(Colbudgetid2.Name).Value = dr("budgetid").ToString
                    treeNode.Cells(Colparent.Name).Value = dr("parentup").ToString

                    tgvBudget.Nodes.Add(treeNode)
                    treeNode.Expand()
                    ' Descends into this root before the loop moves on, so a root's whole subtree
                    ' is added before the next root.
                    FillChild(treeNode, IID, year)
                End If
            Next

            ' Called directly with Nothing arguments so the selection fields reflect whichever
            ' node is current after the rebuild, without waiting for a click. With no current node
            ' it returns at once.
            tgvBudget_SelectionChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the children of parent, whose upid is IID, then recurses into each child with that
    ''' child's upid; a node whose query returns no rows ends its branch. Example: root 5 with
    ''' children 9 and 12 gets 9 and all of 9's descendants before 12. Every path returns 0. An
    ''' error shows code 06.&lt;formId&gt;.4.1 and ends only this call, so callers' loops go on with
    ''' their remaining siblings.
    ''' </summary>
    Public Function FillChild(ByVal parent As BelsaVik.TreeGridNode, ByVal IID As String, year As String) As Integer
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.unitid,uc.amount,uc.balance,uc.balancetemp," _
                            & "uc.userid,uc.status,u.unitcode,b.budgetid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b " _
                            & "where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & Replace(year, "'", "''") & "'"
                If _isView = False Then
                    strSQL += " and uc.status<>2 and uc.status in (1,0)"
                End If

                strSQL += "order by uc.unitid"
            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.unitid,uc.amount,uc.balance,uc.balancetemp," _
                            & "uc.userid,uc.status,u.unitcode,b.budgetid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b " _
                            & "where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & Replace(year, "'", "''") & "'"

                If _isView = False Then
                    strSQL += " and uc.status<>2 and uc.status in (1,0)"
                End If

                strSQL += "order by uc.unitid"
            End If

            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                For K As Integer = 0 To dt.Rows.Count - 1
                    Dim IID2 As String = dt.Rows(K)("upid").ToString
                    Dim docLibNode As BelsaVik.TreeGridNode = parent.Nodes.Add("")
                    docLibNode.Cells(ColName.Name).Value = dt.Rows(K)("unitnamethai").ToString
                    docLibNode.Cells(Cola.Name).Value = CDbl(dt.Rows(K)("amount").ToString).ToString("#,##0.00")
                    docLibNode.Cells(Colb.Name).Value = CDbl(dt.Rows(K)("balance").ToString).ToString("#,##0.00")
                    docLibNode.Cells(Colbt.Name).Value = CDbl(dt.Rows(K)("balancetemp").ToString).ToString("#,##0.00")
                    docLibNode.Cells(Colupid2.Name).Value = dt.Rows(K)("upid").ToString
                    docLibNode.Cells(Colunit.Name).Value = dt.Rows(K)("unitid").ToString
                    docLibNode.Cells(Colapprove.Name).Value = dt.Rows(K)("userid").ToString
                    docLibNode.Cells(Colsts.Name).Value = dt.Rows(K)("status").ToString
                    docLibNode.Cells(Colbcode.Name).Value = dt.Rows(K)("unitcode").ToString

                    docLibNode.Cells(Colbudgetid2.Name).Value = dt.Rows(K)("budgetid").ToString
                    docLibNode.Cells(Colparent.Name).Value = dt.Rows(K)("parentup").ToString

                    parent.Nodes.Add(docLibNode)
                    ' Every level is expanded as it is added, so the whole tree opens fully
                    ' expanded.
                    docLibNode.Expand()
                    FillChild(docLibNode, IID2, year)
                Next
                Return 0
            Else
                Return 0
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Top-level unit name for the selected node, as found by GetParentUnit from the node's parent
    ''' upid.
    ''' </summary>
    Public Property _Parents() As String
        Get
            Return PARENTS
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Member id of the approver stored on the selected unit; _ApproverName holds the name looked
    ''' up for that id.
    ''' </summary>
    Public Property _ApproverID() As String
        Get
            Return USERID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _ApproverName() As String
        Get
            Return APPROVER
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Set to the constructor's year when a node is selected, not read from the node itself.
    ''' </summary>
    Public Property _Year() As String
        Get
            Return MAINYEAR
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _NameTH() As String
        Get
            Return NAMETHAI
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _NameENG() As String
        Get
            Return NAMEENG
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _BudgetID() As String
        Get
            Return BUDGETID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _UPID() As String
        Get
            Return UPID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _Unitid() As String
        Get
            Return UNITID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _Code() As String
        Get
            Return CODE
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' _Amount, _Balance and _BalanceTemp return formatted text like "1,234.50", so callers must
    ''' parse it with the current culture to get a number.
    ''' </summary>
    Public Property _Amount() As String
        Get
            Return AMOUNT
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _Balance() As String
        Get
            Return BALANCE
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property _BalanceTemp() As String
        Get
            Return BALANCETEMP
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Converts the stored flag text with CInt. The flag is read with nvl(...,0) when a node is
    ''' selected, so it is 0 when the column is null; before any selection the field holds empty
    ''' text.
    ''' </summary>
    Public Property _LendFlag() As Integer
        Get
            Return CInt(lendFlag)
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property _TransferFlag() As Integer
        Get
            Return CInt(transferFlag)
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Status of the selected unit as an integer. Outside view mode the tree holds only units with
    ''' status 0 or 1.
    ''' </summary>
    Public Property _StatusFlag() As Integer
        Get
            Return CInt(statusFlag)
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Fills the flat grid with the units under the current user's location. The first
    ''' responsibility row's locationid scopes both the unit query, through rootparent, and the
    ''' three totals shown below the grid. A user with no row sees a message, and the dialog closes
    ''' with Retry while displayDT stays Nothing.
    ''' </summary>
    Private Sub LoadBudget()
        Try
            ' The user id is placed into the SQL as a bare number.
            strSQL = "select officerid,locationid from lib_acqlocationresp where officerid=" & BelsaVik.Member.Users.UserID & ""
            Dim db As New DbExecute
            Dim dtResp As DataTable = db.GetRows(strSQL)
            If dtResp Is Nothing OrElse dtResp.Rows.Count = 0 Then
                Dim dr As DialogResult = MessageBox.Show(getMessage("คุณไม่มีสิทธิ์์ในการเห็นงบประมาณ โปรดติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If dr = Windows.Forms.DialogResult.OK Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    Close()
                End If
                Exit Sub
            End If

            strSQL = "select u.unitnamethai,u.unitcode,u.unitid,uc.*,b.budgetid,b.year"
            strSQL += " from lib_acqunitpolicy uc ,lib_acqunit u ,lib_acqbudget b"
            strSQL += " where uc.rootparent = " & dtResp.Rows(0)("locationid").ToString
            strSQL += " and uc.unitid=u.unitid and b.budgetid=uc.budgetid"
            If _isView = False Then
                strSQL += " and uc.status<>2 and uc.status in (1,0)"
            End If

            ' With an empty year, units of every year under the location are listed, and GroupBox1
            ' shows only the first row's year.
            If sYear <> "" Then
                strSQL += " and b.year='" & Replace(sYear, "'", "''") & "'"
            End If

            ' Rows with a higher parentup come first, so child units are listed before the roots.
            strSQL += " order by uc.parentup desc"

            Dim dt As New DataTable
            dt = db.GetRows(strSQL)

            ' The schema is built before the empty check. An empty result therefore leaves
            ' displayDT as an empty table rather than Nothing, BudgetListLoaded then lets the
            ' filters run over no rows, and the grid and labels keep their old contents.
            displayDT = New DataTable
            displayDT.Columns.Add("parents", GetType(String))
            displayDT.Columns.Add("unitname", GetType(String))
            displayDT.Columns.Add("amount", GetType(String))
            displayDT.Columns.Add("balance", GetType(String))
            displayDT.Columns.Add("balancetemp", GetType(String))
            displayDT.Columns.Add("upid", GetType(String))
            displayDT.Columns.Add("year", GetType(String))
            displayDT.Columns.Add("code", GetType(String))
            displayDT.Columns.Add("budgetid", GetType(String))
            displayDT.Columns.Add("approver", GetType(String))
            displayDT.Columns.Add("status", GetType(Integer))
            displayDT.Columns.Add("unitid", GetType(String))

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            GroupBox1.Text = getMessage("รายการงบประมาณ ปีงบประมาณ {0}", dt.Rows(0)("year").ToString)

            For Each dr As DataRow In dt.Rows
                ' The parents column holds the top-level ancestor's name, and a root unit
                ' (parentup "0") repeats its own name there. Example: with root A (upid 5) and B
                ' (upid 9, parent 5), a unit under B gets "A".
                If dr("parentup").ToString <> "0" Then
                    Dim parentUnit As String
                    parentUnit = GetParentUnit(dr("parentup").ToString)
                    displayDT.Rows.Add(parentUnit, dr("unitnamethai").ToString, CDbl(dr("amount").ToString).ToString("#,##0.00"), CDbl(dr("balance").ToString).ToString("#,##0.00"), CDbl(dr("balancetemp").ToString).ToString("#,##0.00"), dr("upid").ToString, dr("year").ToString, dr("unitcode").ToString, dr("budgetid").ToString, dr("userid").ToString, dr("status").ToString, dr("unitid").ToString)
                Else
                    displayDT.Rows.Add(dr("unitnamethai").ToString, dr("unitnamethai").ToString, CDbl(dr("amount").ToString).ToString("#,##0.00"), CDbl(dr("balance").ToString).ToString("#,##0.00"), CDbl(dr("balancetemp").ToString).ToString("#,##0.00"), dr("upid").ToString, dr("year").ToString, dr("unitcode").ToString, dr("budgetid").ToString, dr("userid").ToString, dr("status").ToString, dr("unitid").ToString)
                End If
            Next

            Dim Colmain As Double = 0
            Dim balance As Double = 0
            Dim balanceTemp As Double = 0
            dgvBudget.Rows.Clear()
            For Each dr1 As DataRow In displayDT.Rows
                ' Column 0 is the checkbox, initialised to "False". Column 1 is left blank for
                ' dgvBudget_RowPrePaint to number.
                dgvBudget.Rows.Add(CStr(False), "", dr1("upid").ToString, dr1("parents").ToString, dr1("unitname").ToString, dr1("amount").ToString, dr1("balance").ToString, dr1("balancetemp").ToString, dr1("year").ToString, dr1("code").ToString, dr1("budgetid").ToString, dr1("approver").ToString, dr1("status").ToString, dr1("unitid").ToString)

                balance += CDbl(dr1("balance").ToString)
                balanceTemp += CDbl(dr1("balancetemp").ToString)
            Next

            ' The labels use the budgetid of the first listed row, so when units of several
            ' budgets are listed, only that budget's totals show.
            lblAmount.Text = GetAmount(dtResp.Rows(0)("locationid").ToString, displayDT.Rows(0).Item("budgetid").ToString, "amount")
            lblBalance.Text = GetAmount(dtResp.Rows(0)("locationid").ToString, displayDT.Rows(0).Item("budgetid").ToString, "realamount")
            lblBalancetemp.Text = GetAmount(dtResp.Rows(0)("locationid").ToString, displayDT.Rows(0).Item("budgetid").ToString, "tempamount")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sums transaction amounts over all units under rootparent for one budget and returns
    ''' formatted text, or "0.0" on any error. field is placed into the SQL as a column name, so it
    ''' only works with the values passed here: "amount", "realamount" and "tempamount".
    ''' </summary>
    Private Function GetAmount(rootparent As String, budgetid As String, field As String) As String
        Dim db As New DbExecute
        Try
            Dim result As String = ""

            ' For "amount", the absolute sum of type 10 transactions is added to the sum of all
            ' transactions, which already contains them. Example: type 10 rows summing -500 among
            ' rows summing 2000 give 500 + 2000 = 2500, which is the total of the other rows. nvl
            ' yields 0 when nothing matches.
            If field = "amount" Then
                strSQL = "select nvl(abs(sum(t.realamount)),0) as useamount from lib_acqtransaction t,lib_acqunitpolicy uc "
                strSQL += " where uc.budgetid=" & budgetid & " and t.upid=uc.upid and uc.rootparent=" & rootparent & " and TSTYPEID=10"
                Dim amount1 As Double = CDbl(db.GetResult(strSQL)) 'เพื่อเอามาบวก

                strSQL = "select nvl(sum(t.realamount),0) as amount from lib_acqtransaction t,lib_acqunitpolicy uc where uc.budgetid=" & budgetid & " and uc.rootparent=" & rootparent & " and t.upid=uc.upid"
                Dim amount2 As Double = CDbl(db.GetResult(strSQL))

                result = CDbl(amount1 + amount2).ToString("#,##0.00")
            Else
                strSQL = "select nvl(sum(t." & field & "),0) as amount from lib_acqtransaction t,lib_acqunitpolicy uc where uc.budgetid=" & budgetid & " and uc.rootparent=" & rootparent & " and t.upid=uc.upid"
                result = CDbl(db.GetResult(strSQL)).ToString("#,##0.00")
            End If

            Return result
        Catch ex As Exception
            Return "0.0"
        End Try
    End Function

    ''' <summary>
    ''' Walks up the parentup chain, one query per level, and returns the Thai name of the ancestor
    ''' whose parentup is 0. Example: if upid 9 has parentup 5 and upid 5 has parentup 0,
    ''' GetParentUnit("9") recurses to "5" and returns unit 5's name. An unknown upid or any error
    ''' gives empty text, and the name is unitnamethai whatever the culture.
    ''' </summary>
    Private Function GetParentUnit(parentUP As String) As String
        Dim db As New DbExecute

        Try
            Dim result As String = ""

            Dim param As New ArrayList

            strSQL = "select u.unitnamethai,uc.parentup"
            strSQL += " from lib_acqunit u,lib_acqunitpolicy uc"
            strSQL += " where u.unitid = uc.unitid"
            strSQL += " and uc.upid=" & parentUP

            Dim dt As New DataTable
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return ""
            End If

            ' If several rows match, the last one decides the result.
            For Each dr As DataRow In dt.Rows
                If dr("parentup").ToString <> "0" Then
                    result = GetParentUnit(dr("parentup").ToString)
                Else
                    result = dr("unitnamethai").ToString
                End If
            Next

            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the Thai name of the first unit row for UPID, or empty text when there is none. On
    ''' error it shows code 06.&lt;formId&gt;.4.1, the same code FillChild uses, and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetUnitName(ByVal UPID As String) As String
        Dim db As New DbExecute
        Try
            Dim param As New ArrayList

            strSQL = "select u.unitnamethai"
            strSQL += " from lib_acqunit u,lib_acqunitpolicy uc"
            strSQL += " where u.unitid = uc.unitid"
            strSQL += " and uc.upid=" & UPID

            Dim dt As New DataTable
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return ""
            End If

            Return dt.Rows(0)("unitnamethai").ToString

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End Try
    End Function

    Private Sub dgvBudget_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBudget.RowPrePaint
        ' The number column is rewritten on every paint, so it follows the current row order after
        ' sorting or filtering.
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(dgvBudget.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgvBudget.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Makes the checkbox column single-choice. All boxes are cleared first, so the toggle below
    ''' always finds False and checks the current row.
    ''' </summary>
    Private Sub dgvBudget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBudget.Click
        Dim dg As DataGridView = CType(sender, DataGridView)

        If dg.RowCount > 0 Then
            For i As Integer = 0 To dg.RowCount - 1
                dg.Rows(i).Cells(0).Value = False
            Next

            If CBool(dg.CurrentRow.Cells(0).Value) Then
                dg.CurrentRow.Cells(0).Value = False
            Else
                dg.CurrentRow.Cells(0).Value = True
            End If
        End If
    End Sub

    Private Sub dgvBudget_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBudget.SelectionChanged
    End Sub

    ''' <summary>
    ''' With a year given, the dialog closes with OK straight away; only when sYear is empty must
    ''' the row have a non-zero balance and pending balance. The result properties still come from
    ''' the tree's selection, not from this grid.
    ''' </summary>
    Private Sub dgvBudget_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBudget.DoubleClick
        If sYear <> "" Then
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
            Exit Sub
        End If

        If (CDbl(dgvBudget.CurrentRow.Cells("Colbalance").Value.ToString) = 0) OrElse (CDbl(dgvBudget.CurrentRow.Cells("Colbalancetemp").Value.ToString) = 0) Then
            MessageBox.Show(getMessage("ไม่สามารถใช้งบประมาณนี้ได้ เนื่องจากไม่มีงบประมาณคงเหลือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Outside view mode, OK needs a current tree node whose balance and pending balance are both
    ''' non-zero. A value of "0.00" parses to 0, so the dialog shows a warning and stays open. In
    ''' view mode OK always closes.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not _isView Then
            If tgvBudget.CurrentNode Is Nothing Then
                Return
            End If
            If CDbl(tgvBudget.CurrentNode.Cells(2).Value.ToString) = 0 OrElse CDbl(tgvBudget.CurrentRow.Cells(3).Value.ToString) = 0 Then
                MessageBox.Show(getMessage("ไม่สามารถใช้งบประมาณนี้ได้ เนื่องจากไม่มีงบประมาณคงเหลือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Closing without a choice returns Retry rather than Cancel, the same result LoadBudget gives
    ''' a user without rights.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = Windows.Forms.DialogResult.Retry
        Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Index 0 reloads the full list from the database and ignores the text. Indexes 1 and 2
        ' filter displayDT, which LoadBudget fills first if it has not run yet.
        If Not BudgetListLoaded() Then
            Exit Sub
        End If
        Select Case cmbSearch.SelectedIndex
            Case 0

                LoadBudget()

            Case 1
                ' Runs LIKE '%text%' over the in-memory table, with quotes doubled so the text
                ' stays inside the literal. These rows fill only the first 11 columns, so
                ' approver, status and unit id stay empty after a filter.
                Dim drDest As DataRow() = displayDT.Select("parents like '%" & Replace(txtSearch.Text, "'", "''") & "%'")
                dgvBudget.Rows.Clear()
                For Each dr As DataRow In drDest
                    dgvBudget.Rows.Add(CStr(False), "", dr("upid").ToString, dr("parents").ToString, dr("unitname").ToString, dr("amount").ToString, dr("balance").ToString, dr("balancetemp").ToString, dr("year").ToString, dr("code").ToString, dr("budgetid").ToString)
                Next
            Case 2
                Dim drDest As DataRow() = displayDT.Select("unitname like '%" & Replace(txtSearch.Text, "'", "''") & "%'")
                dgvBudget.Rows.Clear()
                For Each dr As DataRow In drDest
                    dgvBudget.Rows.Add(CStr(False), "", dr("upid").ToString, dr("parents").ToString, dr("unitname").ToString, dr("amount").ToString, dr("balance").ToString, dr("balancetemp").ToString, dr("year").ToString, dr("code").ToString, dr("budgetid").ToString)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' For the filters (indexes 1 and 2), loads displayDT first if LoadBudget has not run yet.
    ''' False when it is still empty.
    ''' </summary>
    Private Function BudgetListLoaded() As Boolean
        If cmbSearch.SelectedIndex <> 0 AndAlso displayDT Is Nothing Then
            LoadBudget()
        End If
        ' Option 0 always passes because it reloads anyway. Options 1 and 2 fail only when
        ' LoadBudget stopped before creating displayDT, as it does for a user with no location.
        Return cmbSearch.SelectedIndex = 0 OrElse displayDT IsNot Nothing
    End Function

    ''' <summary>
    ''' Enter runs the same three options as btnSearch, with a wait cursor while the search runs.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        'Select case on the keyvalue
        Select Case e.KeyCode
            Case Keys.Enter
                If Not BudgetListLoaded() Then
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor

                Select Case cmbSearch.SelectedIndex
                    Case 0

                        LoadBudget()
                    Case 1
                        Dim drDest As DataRow() = displayDT.Select("parents like '%" & Replace(txtSearch.Text, "'", "''") & "%'")
                        dgvBudget.Rows.Clear()
                        For Each dr As DataRow In drDest
                            dgvBudget.Rows.Add(CStr(False), "", dr("upid").ToString, dr("parents").ToString, dr("unitname").ToString, dr("amount").ToString, dr("balance").ToString, dr("balancetemp").ToString, dr("year").ToString, dr("code").ToString, dr("budgetid").ToString)
                        Next
                    Case 2
                        Dim drDest As DataRow() = displayDT.Select("unitname like '%" & Replace(txtSearch.Text, "'", "''") & "%'")
                        dgvBudget.Rows.Clear()
                        For Each dr As DataRow In drDest
                            dgvBudget.Rows.Add(CStr(False), "", dr("upid").ToString, dr("parents").ToString, dr("unitname").ToString, dr("amount").ToString, dr("balance").ToString, dr("balancetemp").ToString, dr("year").ToString, dr("code").ToString, dr("budgetid").ToString)
                        Next
                End Select

                Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Runs the same checks as btnOK, so double-clicking a row with a zero balance shows the
    ''' warning instead of closing.
    ''' </summary>
    Private Sub tgvBudget_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tgvBudget.CellDoubleClick
        If Not _isView Then
            If tgvBudget.CurrentNode Is Nothing Then
                Return
            End If
            If CDbl(tgvBudget.CurrentNode.Cells(2).Value.ToString) = 0 OrElse CDbl(tgvBudget.CurrentRow.Cells(3).Value.ToString) = 0 Then
                MessageBox.Show(getMessage("ไม่สามารถใช้งบประมาณนี้ได้ เนื่องจากไม่มีงบประมาณคงเหลือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub tgvBudget_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tgvBudget.SelectionChanged
        If tgvBudget.CurrentNode Is Nothing Then
            Exit Sub
        End If

        ' The indexes follow the designer column order: 0 name, 1 amount, 2 balance, 3 pending
        ' balance, 4 upid, 5 unit code, 6 unit id, 7 approver id, 8 status, 9 budget id, 10 parent
        ' upid. Adding or reordering tree columns shifts every one of these reads. The lend and
        ' transfer flags, which the tree does not show, are read from the unit's row.
        NAMETHAI = tgvBudget.CurrentNode.Cells(0).Value.ToString
        AMOUNT = tgvBudget.CurrentNode.Cells(1).Value.ToString
        BALANCE = tgvBudget.CurrentNode.Cells(2).Value.ToString
        BALANCETEMP = tgvBudget.CurrentNode.Cells(3).Value.ToString

        UPID = tgvBudget.CurrentNode.Cells(4).Value.ToString
        CODE = tgvBudget.CurrentNode.Cells(5).Value.ToString
        UNITID = tgvBudget.CurrentNode.Cells(6).Value.ToString
        USERID = tgvBudget.CurrentNode.Cells(7).Value.ToString

        statusFlag = tgvBudget.CurrentNode.Cells(8).Value.ToString
        ' Both flags are read from lib_acqunitpolicy by the node's upid through a bound parameter.
        ' nvl turns a null column into 0, so the integer properties can convert the text.
        lendFlag = New BelsaVik.Database.DbExecute().GetResult("select nvl(lendflag, 0) from lib_acqunitpolicy where upid = :upid", New BelsaVik.Database.SQLParam(":upid", UPID))
        transferFlag = New BelsaVik.Database.DbExecute().GetResult("select nvl(transferflag, 0) from lib_acqunitpolicy where upid = :upid", New BelsaVik.Database.SQLParam(":upid", UPID))
        BUDGETID = tgvBudget.CurrentNode.Cells(9).Value.ToString

        MAINYEAR = sYear

        ' Cell 10 holds the node's parent upid. For a root node that is "0", which GetParentUnit
        ' then looks up as an upid.
        PARENTS = GetParentUnit(tgvBudget.CurrentNode.Cells(10).Value.ToString)
        ' The approver's name is looked up from the member id just read, through objClass.
        APPROVER = objClass.GetUserNameByMemberid(USERID)
    End Sub
End Class
