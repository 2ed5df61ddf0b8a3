' Shows one year's budget units as a tree and lets the user pick one; after the dialog closes, the
' picked unit's values can be read through read-only properties. The constructor fills the year
' and status labels, then Load_tree adds each top-level policy row and FillChild walks down
' through its children, depth first. Each change of the selected node, plus one forced call after
' loading, copies that node's cells into the private fields. The same step also reads the lend and
' transfer flags, resolves the top-level ancestor's name and looks up the approver's name. In
' selection mode only rows with status 0 or 1 appear, and a unit whose balance or estimated
' balance is zero can't be confirmed; view mode drops both limits.
Imports BelsaVikAcq = PolicyManagement
Public Class DlgSelectBudget2
    Inherits BelsaVik._inheritForm

    Dim formId As Int32 = 141

    ''' <summary>
    ''' Shared by every query method; each one rebuilds the whole statement before running it, so no
    ''' method relies on what another left here.
    ''' </summary>
    Dim strSQL As String = ""
    Dim UNITID As String = ""
    Dim USERID As String = ""
    Dim APPROVER As String = ""
    Dim UPID As String = ""
    Dim NAMEENG As String = ""
    Dim PARENTS As String = ""
    Dim NAMETHAI As String = ""
    Dim CODE As String = ""
    Dim MAINYEAR As String = ""
    Dim AMOUNT As String = ""
    Dim BALANCE As String = ""
    Dim BALANCETEMP As String = ""
    Dim statusFlag As String = ""
    Dim BUDGETID As String = ""
    ''' <summary>
    ''' The lend and transfer flags are not tree columns; the selection handler reads them from the
    ''' database for the selected unit.
    ''' </summary>
    Dim transferFlag As String
    Dim lendFlag As String = ""

    Dim displayDT As DataTable
    Dim sYear As String = ""
    Dim objClass As New BelsaVikAcq.AcqClass
    ''' <summary>
    ''' Set once in the constructor; it decides both the status filter in the tree queries and
    ''' whether OK checks the balances.
    ''' </summary>
    Dim _isView As Boolean
    Public Sub New(ByVal year As String, Optional ByVal isView As Boolean = False)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sYear = year
        ' Must be assigned before Load_tree runs, because the tree queries read it to decide
        ' whether to add the status filter.
        _isView = isView
        Me.lblYear.Text = getMessage(String.Format("ปีงบประมาณ {0}", sYear))
        Me.lblStatus.Text = getMessage(String.Format("สถานะงบประมาณ {0}", getBudgetStatus(sYear)))
        Load_tree(year)
    End Sub

    ''' <summary>
    ''' Reads the status of the year's budget row; "0" and "1" each map to their own message, and
    ''' any other value, including no row at all, falls to the third.
    ''' </summary>
    Private Function getBudgetStatus(ByVal year As String) As String
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        ' Single quotes in the year are doubled so the value stays inside the SQL literal.
        strSQL = "select status from lib_acqbudget where year='" & Replace(year, "'", "''") & "'"
        Dim status As String = db.GetResult(strSQL)
        If status = "0" Then
            result = getMessage("รอจัดสรร")
        ElseIf status = "1" Then
            result = getMessage("ใช้งาน")
        Else
            result = getMessage("ปิด")
        End If
        Return result
    End Function
    ''' <summary>
    ''' Clears the tree and rebuilds it from the year's top-level policy rows (parentup 0), in unit
    ''' id order. With culture "en" the English name is aliased to unitnamethai, so the fill code
    ''' reads one column name in both languages.
    ''' </summary>
    Sub Load_tree(ByVal year As String)
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.unitid,uc.parentup,uc.amount,uc.balance,uc.balancetemp,uc.userid,uc.status,u.unitcode,b.budgetid "
                strSQL &= "from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b "
                strSQL &= "where u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 "
                If Not _isView Then
                    ' Only statuses 0 and 1 remain here; a hidden row's children are never queried
                    ' either, because FillChild only runs under nodes that were added.
                    strSQL &= " and uc.status<>2 and uc.status in (1,0)"
                End If
                strSQL &= "order by uc.unitid"

            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.unitid,uc.parentup,uc.amount,uc.balance,uc.balancetemp,uc.userid,uc.status,u.unitcode,b.budgetid "
                strSQL &= "from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b "
                strSQL &= "where u.unitid=uc.unitid And uc.budgetid=b.budgetid And b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 "
                If Not _isView Then
                    strSQL &= " and uc.status<>2 and uc.status in (1,0)"
                End If
                strSQL &= "order by uc.unitid"
            End If
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            Dim row As DataRow
            Dim bn As BelsaVik.TreeGridNode
            tgvBudget.Nodes.Clear()
            For Each row In dt.Rows
                If CInt(row.Item("parentup")) = 0 Then
                    Dim uu As String = row.Item("upid").ToString()
                    bn = tgvBudget.Nodes.Add("")
                    bn.Cells(ColName.Name).Value = row.Item("unitnamethai").ToString()
                    ' Amounts are stored as "#,##0.00" text, so 1234.5 becomes "1,234.50". The
                    ' selection handler and the OK check read this text, not the raw number. A
                    ' null amount becomes empty text, which CDbl rejects, and the load then ends
                    ' in the message below.
                    bn.Cells(Colamount.Name).Value = CDbl(row.Item("amount").ToString()).ToString("#,##0.00")
                    bn.Cells(Colbalance.Name).Value = CDbl(row.Item("balance").ToString()).ToString("#,##0.00")
                    bn.Cells(Colbt.Name).Value = CDbl(row.Item("balancetemp").ToString()).ToString("#,##0.00")
                    ' The upid of each node is the parentup value its children carry; it is passed
                    ' to FillChild as uu.
                    bn.Cells(Colupid.Name).Value = row.Item("upid").ToString()
                    bn.Cells(Colunitid.Name).Value = row.Item("unitid").ToString()
                    bn.Cells(Colapproveid.Name).Value = row.Item("userid").ToString()
                    bn.Cells(Colstatus.Name).Value = row.Item("status").ToString()
                    bn.Cells(Colcode.Name).Value = row.Item("unitcode").ToString()
                    bn.Cells(Colbudgetid.Name).Value = row.Item("budgetid").ToString()
                    bn.Cells(Colparent.Name).Value = row.Item("parentup").ToString()
                    tgvBudget.Nodes.Add(bn)
                    bn.Expand()
                    FillChild(bn, uu, year)
                End If
            Next row
            ' Copies the initially current node into the fields, so the properties hold values
            ' even if the user never changes the selection. With an empty tree the handler exits
            ' at its first check.
            Call tgvBudget_SelectionChanged(Nothing, Nothing)
        Catch ex As Exception
            ' Any failure while loading ends here; nodes added before the failure stay in the
            ' tree.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Adds under parent the rows whose parentup equals IID, then recurses into each new node, so
    ''' every level below is built depth first. It returns 0 both when finished and after an error,
    ''' because Exit Function in an Integer function yields 0.
    ''' </summary>
    Function FillChild(ByVal parent As BelsaVik.TreeGridNode, ByVal IID As String, ByVal year As String) As Integer
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.unitid,uc.amount,uc.balance,uc.balancetemp,uc.userid,uc.status,u.unitcode,b.budgetid,uc.parentup"
                strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & Replace(year, "'", "''") & "'"
                If Not _isView Then
                    strSQL &= " and uc.status<>2 and uc.status in (1,0)"
                End If
                strSQL &= "order by uc.unitid"

            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.unitid,uc.amount,uc.balance,uc.balancetemp,uc.userid,uc.status,u.unitcode,b.budgetid,uc.parentup"
                strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & Replace(year, "'", "''") & "'"
                If Not _isView Then
                    strSQL &= " and uc.status<>2 and uc.status in (1,0)"
                End If
                strSQL &= "order by uc.unitid"
            End If
            Dim db As New BelsaVik.Database.DbExecute
            ' This level's rows are held in a local table before any recursion, so the deeper
            ' calls can overwrite strSQL while this loop keeps going over its own rows.
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Dim row As Integer
                Dim bn As BelsaVik.TreeGridNode
                For row = 0 To dt.Rows.Count - 1
                    Dim uu As String = dt.Rows(row).Item("upid").ToString()
                    bn = parent.Nodes.Add("")
                    bn.Cells(ColName.Name).Value = dt.Rows(row).Item("unitnamethai").ToString()
                    bn.Cells(Colamount.Name).Value = CDbl(dt.Rows(row).Item("amount").ToString()).ToString("#,##0.00")
                    bn.Cells(Colbalance.Name).Value = CDbl(dt.Rows(row).Item("balance").ToString()).ToString("#,##0.00")
                    bn.Cells(Colbt.Name).Value = CDbl(dt.Rows(row).Item("balancetemp").ToString()).ToString("#,##0.00")
                    bn.Cells(Colupid.Name).Value = dt.Rows(row).Item("upid").ToString()
                    bn.Cells(Colunitid.Name).Value = dt.Rows(row).Item("unitid").ToString()
                    bn.Cells(Colapproveid.Name).Value = dt.Rows(row).Item("userid").ToString()
                    bn.Cells(Colstatus.Name).Value = dt.Rows(row).Item("status").ToString()
                    bn.Cells(Colcode.Name).Value = dt.Rows(row).Item("unitcode").ToString()
                    bn.Cells(Colbudgetid.Name).Value = dt.Rows(row).Item("budgetid").ToString()
                    bn.Cells(Colparent.Name).Value = dt.Rows(row).Item("parentup").ToString()
                    parent.Nodes.Add(bn)
                    bn.Expand()
                    FillChild(bn, uu, year)
                Next row
                Return 0
            Else
                ' No children means this node is a leaf and the recursion stops here.
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Every getter returns a field that was last written by the selection handler; each setter
    ''' ignores the value passed to it.
    ''' </summary>
    Public Property _Parents() As String
        Get
            Return PARENTS
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _ApproverID() As String
        Get
            Return USERID
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _ApproverName() As String
        Get
            Return APPROVER
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _Year() As String
        Get
            Return MAINYEAR
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _NameTH() As String
        Get
            Return NAMETHAI
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _NameENG() As String
        Get
            Return NAMEENG
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _BudgetID() As String
        Get
            Return BUDGETID
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _UPID() As String
        Get
            Return UPID
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _Unitid() As String
        Get
            Return UNITID
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _Code() As String
        Get
            Return CODE
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _Amount() As String
        Get
            Return AMOUNT
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _Balance() As String
        Get
            Return BALANCE
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property _BalanceTemp() As String
        Get
            Return BALANCETEMP
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Converted with CInt from the text that the flag query returned when the unit was selected.
    ''' </summary>
    Public Property _LendFlag() As Integer
        Get
            Return CInt(lendFlag)
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Public Property _TransferFlag() As Integer
        Get
            Return CInt(transferFlag)
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Public Property _StatusFlag() As Integer
        Get
            Return CInt(statusFlag)
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    ''' <summary>
    ''' For "amount", the result adds the absolute total of this budget's type 10 transactions under
    ''' rootparent to the signed total of all its transactions. For example, type 10 entries summing
    ''' to -300 and all entries summing to 1000 give 300 + 1000, shown as "1,300.00". nvl turns an
    ''' empty sum into 0.
    ''' </summary>
    Private Function GetAmount(ByVal rootparent As String, ByVal budgetid As String, ByVal field As String) As String
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim rdata As String = ""
            If field = "amount" Then
                strSQL = "select nvl(abs(sum(t.realamount)),0) as useamount from lib_acqtransaction t,lib_acqunitpolicy uc "
                strSQL &= " where uc.budgetid=" & budgetid & " and t.upid=uc.upid and uc.rootparent=" & rootparent & " and TSTYPEID=10"
                Dim useamount As Double = CDbl(db.GetResult(strSQL))

                strSQL = "select nvl(sum(t.realamount),0) as amount from lib_acqtransaction t,lib_acqunitpolicy uc where uc.budgetid=" & budgetid & " and uc.rootparent=" & rootparent & " and t.upid=uc.upid"
                Dim amounts As Double = CDbl(db.GetResult(strSQL))

                rdata = (useamount + amounts).ToString("#,##0.00")
            Else
                ' Any other field name is placed directly into the summed column, and the total is
                ' formatted the same way.
                strSQL = "select nvl(sum(t." & field & "),0) as amount from lib_acqtransaction t,lib_acqunitpolicy uc where uc.budgetid=" & budgetid & " and uc.rootparent=" & rootparent & " and t.upid=uc.upid"
                rdata = CDbl(db.GetResult(strSQL)).ToString("#,##0.00")
            End If
            Return rdata
        Catch ex As Exception
            ' On error the result is "0.0", which does not follow the grouped two-decimal format
            ' of the other results.
            Return "0.0"
        End Try
    End Function
    ''' <summary>
    ''' Climbs the parentup chain from parentUP and returns the Thai name of the first unit whose
    ''' parentup is 0. For example, if B's parent is A and A's parentup is 0, then GetParentUnit(B)
    ''' calls GetParentUnit(A), which returns A's name. A missing row or an error gives "".
    ''' </summary>
    Private Function GetParentUnit(ByVal parentUP As String) As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim rdata As String
        Try
            rdata = ""

            Dim v As New ArrayList
            strSQL = "select u.unitnamethai,uc.parentup"
            strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc"
            strSQL &= " where u.unitid = uc.unitid"
            strSQL &= " and uc.upid=" & parentUP
            Dim row As DataRow
            Dim dt As DataTable = New DataTable
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return rdata
            End If

            For Each row In dt.Rows
                ' When several rows share the upid, the last one processed decides the result.
                If row("parentup").ToString <> "0" Then
                    rdata = GetParentUnit(row("parentup").ToString)
                Else
                    rdata = row("unitnamethai").ToString
                End If
            Next
            Return rdata
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the Thai name of the first unit linked to UPID, or "" when none is found. After an
    ''' error it shows the message, and Exit Function then returns Nothing.
    ''' </summary>
    Private Function GetUnitName(ByVal UPID As String) As String
        Dim db As New BelsaVik.Database.DbExecute

        Try
            Dim v As New ArrayList
            strSQL = "select u.unitnamethai"
            strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc"
            strSQL &= " where u.unitid = uc.unitid"
            strSQL &= " and uc.upid=" & UPID
            Dim dt As New DataTable
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return ""
            End If

            Return dt.Rows(0)("unitnamethai").ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' In selection mode a node must be current, and both its balance (cell 2) and estimated
    ''' balance (cell 3) must be nonzero. The cells hold formatted text, so "0.00" parses to 0 and
    ''' blocks the choice. In view mode OK always succeeds, even with nothing selected.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not _isView Then
            If tgvBudget.CurrentNode Is Nothing Then Exit Sub
            If CDbl(tgvBudget.CurrentNode.Cells(2).Value.ToString) = 0 OrElse CDbl(tgvBudget.CurrentRow.Cells(3).Value.ToString) = 0 Then
                MessageBox.Show(getMessage("ไม่สามารถใช้งบประมาณนี้ได้ เนื่องจากไม่มีงบประมาณคงเหลือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Retry lets the caller tell a closed dialog apart from a confirmed choice, which always
        ' returns OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a row confirms it with the same checks and results as the OK button.
    ''' </summary>
    Private Sub tgvBudget_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles tgvBudget.CellDoubleClick
        If Not _isView Then
            If tgvBudget.CurrentNode Is Nothing Then Exit Sub
            If CDbl(tgvBudget.CurrentNode.Cells(2).Value.ToString) = 0 OrElse CDbl(tgvBudget.CurrentRow.Cells(3).Value.ToString) = 0 Then
                MessageBox.Show(getMessage("ไม่สามารถใช้งบประมาณนี้ได้ เนื่องจากไม่มีงบประมาณคงเหลือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The cell indexes follow the column order in the designer: 0 name, 1 amount, 2 balance, 3
    ''' estimated balance, 4 upid, 5 code, 6 unitid, 7 approver id, 8 status, 9 budgetid, 10 parent.
    ''' Reordering the columns changes every value read here. The lend and transfer flags, which the
    ''' tree does not show, are read from the unit's row.
    ''' </summary>
    Private Sub tgvBudget_SelectionChanged(sender As Object, e As EventArgs) Handles tgvBudget.SelectionChanged
        If tgvBudget.CurrentNode Is Nothing Then Exit Sub
        NAMETHAI = tgvBudget.CurrentNode.Cells(0).Value.ToString
        AMOUNT = tgvBudget.CurrentNode.Cells(1).Value.ToString
        BALANCE = tgvBudget.CurrentNode.Cells(2).Value.ToString
        BALANCETEMP = tgvBudget.CurrentNode.Cells(3).Value.ToString
        UPID = tgvBudget.CurrentNode.Cells(4).Value.ToString
        CODE = tgvBudget.CurrentNode.Cells(5).Value.ToString
        UNITID = tgvBudget.CurrentNode.Cells(6).Value.ToString
        USERID = tgvBudget.CurrentNode.Cells(7).Value.ToString
        statusFlag = tgvBudget.CurrentNode.Cells(8).Value.ToString
        ' nvl makes a null flag read as 0; the upid is passed as a bound parameter rather than
        ' joined into the text.
        lendFlag = New BelsaVik.Database.DbExecute().GetResult("select nvl(lendflag, 0) from lib_acqunitpolicy where upid = :upid", New BelsaVik.Database.SQLParam(":upid", UPID))
        transferFlag = New BelsaVik.Database.DbExecute().GetResult("select nvl(transferflag, 0) from lib_acqunitpolicy where upid = :upid", New BelsaVik.Database.SQLParam(":upid", UPID))
        BUDGETID = tgvBudget.CurrentNode.Cells(9).Value.ToString
        MAINYEAR = sYear
        ' Cell 10 holds this node's parentup, so PARENTS becomes the name of its top-level
        ' ancestor. For a top-level node the lookup is for upid 0.
        PARENTS = GetParentUnit(tgvBudget.CurrentNode.Cells(10).Value.ToString)
        ' The approver name is looked up through objClass from the approver id read just above, so
        ' it follows the same selection.
        APPROVER = objClass.GetUserNameByMemberid(USERID)
    End Sub
End Class
