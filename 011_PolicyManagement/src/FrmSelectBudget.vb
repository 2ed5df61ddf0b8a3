' Shows the budget-unit tree for the current budget year in a picker dialog and, once the user
' picks a node, exposes that unit's details through read-only properties. The constructor first
' reads the current year, then builds the colour legend, then loads the tree. Load_tree adds the
' root units and FillChild adds each level below them recursively. Every node gets an icon index
' from DrawIconColor and a text colour from DrawForeColor, so that the chosen mode (borrow or
' transfer) marks units that cannot take part. Selecting a node fills the form fields and the
' private fields the properties return. OK and Close end the dialog with different DialogResult
' values.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library

Public Class FrmSelectBudget
    Inherits _inheritForm

    Private Const FormID As Integer = 152
    Private objPolicy As New AcqPolicy
    ''' <summary>
    ''' Shared scratch buffer for SQL text; each query method overwrites it before running its own
    ''' statement, so its value only means something right after the assignment.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Year of the budget row with STATUS=1. It is used both to build the tree and to look up
    ''' details on selection.
    ''' </summary>
    Private curYear As String = ""
    Private tvdt As New DataTable("TreeNodeData")
    Private yDt As New DataTable("year")
    Private dr2() As DataRow
    Private navYear As String = ""
    Private PARENTUP As String = ""
    Private BudgetID As String = ""
    Private myBudgetID As String = ""
    ''' <summary>
    ''' The three flags below are filled from the selected row in trvBudget_AfterSelect and stay 0
    ''' until a node has been selected.
    ''' </summary>
    Private lendFlag As Integer = 0
    Private transferFlag As Integer = 0
    Private statusFlag As Integer = 0
    Private objClass As New AcqClass
    ''' <summary>
    ''' Mode passed to the constructor; it decides which legend row and which flag column mark a
    ''' unit as unusable.
    ''' </summary>
    Private _type As Type
    Private UserID As String = ""
    Private UNITID As String = ""
    Private UPID As String = ""

    Public Enum Type
        borrow = 0
        transfer = 1
    End Enum

    ''' <summary>
    ''' Order matters: the legend must fill imgIcon with images 0 to 2 before Load_tree creates
    ''' nodes whose ImageIndex points at them.
    ''' </summary>
    Public Sub New(ByVal sType As Type)
        ' This call is required by the designer.
        InitializeComponent()
        Dim dbExec As New DbExecute()
        txtFind.Focus()
        _type = sType

        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET"
        yDt = dbExec.GetRows(strSQL)

        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET WHERE STATUS=1"
        ' Year of the active budget; the tree shows only units whose budget belongs to this year.
        curYear = dbExec.GetResult(strSQL)

        Load_budgetColorSetting()
        Load_tree(curYear)

    End Sub

    Public Property _Year() As String
        Get
            Return Me.txtMainYear.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _NameTH() As String
        Get
            Return Me.txtNameTH.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _NameENG() As String
        Get
            Return Me.txtNameENG.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _BudgetID() As String
        Get
            Return myBudgetID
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
            Return Me.txtCode.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _Amount() As String
        Get
            Return Me.txtAmount.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _Balance() As String
        Get
            Return Me.txtBalance.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _BalanceTemp() As String
        Get
            Return Me.txtBalanceTemp.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property _LendFlag() As Integer
        Get
            Return lendFlag
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Public Property _TransferFlag() As Integer
        Get
            Return transferFlag
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Public Property _StatusFlag() As Integer
        Get
            Return statusFlag
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Returns the image index shared with the legend: 0 when the unit can still spend, 1 when
    ''' balance or balancetemp is zero, and 2 when the current mode's flag is "0". Example: balance
    ''' 500, balancetemp 0 gives 1; in borrow mode with lendflag "0" that becomes 2. If no row is
    ''' found, or any conversion throws, the function returns the Integer default 0.
    ''' </summary>
    Private Function DrawIconColor(ByVal unitPolicyId As String) As Integer

        Try
            Dim Dbt As New DbExecute
            Dim dt As New DataTable

            Dim amount As Double = 0
            Dim balance As Double = 0
            Dim balancetemp As Double = 0
            Dim status As String = ""
            Dim IconColor As Integer = 0
            Dim rowCount As Integer = 0
            Dim txtRECBORRMONEY As String = ""
            Dim txtLENDMONEY As String = ""
            Dim txtlendflag As String = ""
            Dim txttransfterflag As String = ""

            strSQL = "select uc.amount,uc.balance,uc.balancetemp,uc.RECBORRMONEY,uc.LENDMONEY,b.copyflag,b.status"
            strSQL &= ",uc.transferflag,uc.lendflag"
            ' Apostrophes are doubled so the id stays inside the SQL string literal.
            strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and upid='" & Replace(unitPolicyId, "'", "''") & "'"

            dt = Dbt.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Function
            End If

            ' If several rows match, only the last row's values remain for the checks below.
            For Each dr As DataRow In dt.Rows
                ' Values are converted implicitly from text to Double, so a blank or non-numeric
                ' column throws and lands in the Catch.
                amount = dr("amount").ToString
                balance = dr("balance").ToString
                balancetemp = dr("balancetemp").ToString
                status = dr("status").ToString
                txtRECBORRMONEY = dr("RECBORRMONEY").ToString
                txtLENDMONEY = dr("LENDMONEY").ToString
                txtlendflag = dr("lendflag").ToString
                txttransfterflag = dr("transferflag").ToString
            Next

            If balance = 0 Then
                IconColor = 1
            Else
                If balancetemp = 0 Then
                    IconColor = 1
                Else
                    IconColor = 0
                End If
            End If

            ' The mode flag check comes last, so a disallowed unit shows icon 2 whatever its
            ' balance.
            If _type = Type.borrow Then
                If txtlendflag = "0" Then
                    IconColor = 2
                End If
            End If

            If _type = Type.transfer Then
                If txttransfterflag = "0" Then
                    IconColor = 2
                End If
            End If

            Return IconColor
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Greys the node text when the unit's lendflag (borrow mode) or transferflag (transfer mode)
    ''' equals "0". A missing unit or a query error gives black.
    ''' </summary>
    Private Function DrawForeColor(ByVal unitPolicyId As String) As Color

        Try
            Dim dbExec As New DbExecute
            Dim dataTbl As New DataTable
            strSQL = "select * from lib_acqunitpolicy where upid ='" & Replace(unitPolicyId, "'", "''") & "'"
            dataTbl = dbExec.GetRows(strSQL)

            If dataTbl Is Nothing OrElse dataTbl.Rows.Count = 0 Then
                Return Color.Black
            End If
            For Each dr As DataRow In dataTbl.Rows
                If _type = Type.borrow Then
                    If dr("lendflag").ToString = "0" Then
                        Return Color.Gray
                    End If
                End If

                If _type = Type.transfer Then
                    If dr("transferflag").ToString = "0" Then
                        Return Color.Gray
                    End If
                End If
            Next
        Catch ex As Exception
            Return Color.Black
        End Try
    End Function

    ''' <summary>
    ''' Builds the child query for a parent id, stores it in strSQL as well, and returns the text.
    ''' </summary>
    Private Function ChildTree(ByVal parent As String) As String
        strSQL = "select u.unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and parentup='" & Replace(parent, "'", "''") & "'"
        Return strSQL
    End Function

    ''' <summary>
    ''' Rebuilds trvBudget for the given year from scratch, starting with root units (parentup 0)
    ''' that do not have status 2, in unitid order. The culture setting only decides whether the
    ''' English name is aliased into the unitnamethai column, so the code below reads one column
    ''' name either way.
    ''' </summary>
    Public Sub Load_tree(ByVal year As String)

        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 and uc.status<>2 order by uc.unitid"
        Else
            strSQL = "select u.unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.year='" & Replace(year, "'", "''") & "' and uc.parentup=0 and uc.status<>2 order by uc.unitid"
        End If

        Dim dbExec As New Database.DbExecute
        Dim dr As DataTable = dbExec.GetRows(strSQL)

        trvBudget.Nodes.Clear()
        ' The tree and the legend share imgIcon, so a node's colour matches the legend entry with
        ' the same index.
        trvBudget.ImageList = imgIcon

        For Each drnews As DataRow In dr.Rows
            Dim Iupid As String = ""

            If CInt(drnews("parentup")) = 0 Then

                Iupid = drnews("upid").ToString
                ' DrawIconColor runs its own query on each call, so each node here costs three
                ' lookups for the icon plus one for the fore colour.
                Dim nodeTv As New TreeNode(drnews("unitnamethai").ToString, DrawIconColor(Iupid), DrawIconColor(Iupid))
                nodeTv.Text = drnews("unitnamethai").ToString
                nodeTv.Tag = drnews("upid").ToString
                nodeTv.SelectedImageIndex = DrawIconColor(Iupid)
                nodeTv.ForeColor = DrawForeColor(Iupid)

                trvBudget.Nodes.Add(nodeTv)
                nodeTv.Expand()

                ' Adds this root's whole subtree before moving on to the next root.
                FillChild(nodeTv, Iupid, year)
            End If

        Next

        trvBudget.ExpandAll()
        Dim oNode As TreeNodeCollection = Me.trvBudget.Nodes
        If oNode.Count > 0 Then
            ' Selecting the first root raises AfterSelect, which fills the detail fields right
            ' away.
            Me.trvBudget.SelectedNode = oNode.Item(0)
        End If

    End Sub


    ''' <summary>
    ''' Depth-first recursive fill: each child of IID in the given year (status other than 2)
    ''' becomes a node and then gets its own children through another query. The recursion stops at
    ''' units with no children. The return value is always 0. strSQL is read into the query before
    ''' the recursive call overwrites it.
    ''' </summary>
    Public Function FillChild(ByVal parent As TreeNode, ByVal IID As String, ByVal year As String) As Integer
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select u.unitnameeng as unitnamethai,uc.upid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup='" & Replace(IID, "'", "''") & "' and b.year='" & Replace(year, "'", "''") & "' and uc.status<>2 order by uc.unitid"
        Else
            strSQL = "select u.unitnamethai,uc.upid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup='" & Replace(IID, "'", "''") & "' and b.year='" & Replace(year, "'", "''") & "' and uc.status<>2 order by uc.unitid"
        End If
        Dim dbExec As New Database.DbExecute
        Dim dr As DataTable = dbExec.GetRows(strSQL)

        If dr.Rows.Count > 0 Then
            For Each drnews As DataRow In dr.Rows
                Dim Iupid As String = ""
                Iupid = drnews("upid").ToString
                Dim nodeTv As New TreeNode(drnews("unitnamethai").ToString, DrawIconColor(Iupid), DrawIconColor(Iupid))
                nodeTv.Text = drnews("unitnamethai").ToString
                nodeTv.Tag = drnews("upid").ToString
                nodeTv.SelectedImageIndex = DrawIconColor(Iupid)
                nodeTv.ForeColor = DrawForeColor(Iupid)

                parent.Nodes.Add(nodeTv)
                nodeTv.Expand()

                FillChild(nodeTv, Iupid, year)
            Next
            Return 0
        Else
            Return 0
        End If


    End Function

    ''' <summary>
    ''' Creates one legend icon and one trvNote entry per setting row for this location: index 0 for
    ''' usable, 1 for not usable, and 2 for the mode-specific "not allowed" colour. If the location
    ''' has several rows, later rows replace the images and add more legend entries.
    ''' </summary>
    Private Sub Load_budgetColorSetting()

        trvNote.ImageList = imgIcon
        Dim dt As New DataTable

        Dim dbExec As New DbExecute

        ' LocationID is concatenated directly, with no quoting, so the column is compared as a
        ' number.
        strSQL = "select * from lib_acqsetting where locationid=" & LibConfig.LocationID & ""

        dt = dbExec.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            createColorImage(dr("b_status1").ToString, 0, getMessage("สามารถใช้งบประมาณได้"))
            createColorImage(dr("b_status2").ToString, 1, getMessage("ไม่สามารถใช้งบประมาณได้"))

            If _type = Type.borrow Then
                createColorImage(dr("b_status9").ToString, 2, getMessage("ไม่สามารถทำรายการยืมได้"))
            End If

            If _type = Type.transfer Then
                createColorImage(dr("b_status10").ToString, 2, getMessage("ไม่สามารถทำรายการโอนได้"))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws a filled circle in a colour parsed by ColorTranslator.FromHtml (for example "#FF0000")
    ''' and puts it in imgIcon. It replaces the image at index when that slot exists, otherwise it
    ''' appends. Appending puts the image at the current count, which equals index only when indices
    ''' arrive in order 0, 1, 2, as they do here.
    ''' </summary>
    Private Sub createColorImage(ByVal _color As String, ByVal index As Integer, ByVal description As String)
        Dim bm As New Bitmap(imgIcon.ImageSize.Width, imgIcon.ImageSize.Height)
        Using g As Graphics = Graphics.FromImage(bm)
            Using br As New SolidBrush(ColorTranslator.FromHtml(_color))
                g.FillEllipse(br, 0, 0, bm.Width, bm.Height)
            End Using
            If index < imgIcon.Images.Count Then
                imgIcon.Images(index) = bm
            Else
                imgIcon.Images.Add(bm)
            End If
            g.Dispose()
        End Using
        ' The legend node points at the same index as the image it describes.
        Dim ltvi As New TreeNode(description, index, index)
        Me.trvNote.Nodes.Add(ltvi)
    End Sub

    ''' <summary>
    ''' Looks up the selected unit by the upid kept in the node Tag. It takes only the row whose
    ''' upid matches, then copies it into the text boxes and into the fields the public properties
    ''' return. Amounts are shown with thousands separators and two decimals, for example 12345.5
    ''' becomes "12,345.50".
    ''' </summary>
    Private Sub trvBudget_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvBudget.AfterSelect

        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        ' The lookup always uses curYear, the same year the tree was loaded with.
        dt = objPolicy.QueryBudgetNamebyUpid(e.Node.Tag, curYear)

        Dim balance As Double = 0
        If dt.Rows.Count > 0 Then
            For Each dr2 As DataRow In dt.Rows
                If dr2("upid").ToString = e.Node.Tag Then
                    UPID = dr2("upid").ToString
                    UNITID = dr2("unitid").ToString
                    myBudgetID = dr2("budgetid").ToString
                    PARENTUP = dr2("parentup").ToString
                    Me.txtMainYear.Text = dr2("year").ToString
                    Me.txtNameTH.Text = dr2("unitnamethai").ToString
                    Me.txtNameENG.Text = dr2("unitnameeng").ToString
                    Me.txtCode.Text = dr2("unitcode").ToString
                    Me.txtAmount.Text = CDbl(dr2("amount").ToString).ToString("#,##0.00")
                    Me.txtBalance.Text = CDbl(dr2("balance").ToString).ToString("#,##0.00")
                    Me.txtBalanceTemp.Text = CDbl(dr2("balancetemp").ToString).ToString("#,##0.00")
                    Me.txtApprover.Text = objClass.GetUserNameByMemberid(dr2("userid").ToString)
                    UserID = dr2("userid").ToString
                    Me.dtpStart.Value = BelsaVik.Dates.DateTime.Format(dr2("startdate").ToString, "/")
                    Me.dtpEnd.Value = BelsaVik.Dates.DateTime.Format(dr2("enddate").ToString, "/")
                    Me.dtpLASTUSEDATE.Value = BelsaVik.Dates.DateTime.Format(dr2("LASTUSEDATE").ToString, "/")
                    Me.dtpLASTTRANSACDATE.Value = BelsaVik.Dates.DateTime.Format(dr2("LASTTRANSACDATE").ToString, "/")
                    ' The flag strings are converted implicitly to Integer, so these fields hold 0
                    ' or 1 style values for _TransferFlag, _LendFlag and _StatusFlag.
                    transferFlag = dr2("transferflag").ToString
                    lendFlag = dr2("lendflag").ToString
                    statusFlag = dr2("status").ToString

                End If
            Next
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' OK tells the caller a selection was confirmed; the properties then describe the last
        ' node selected.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        ' Closing returns Retry instead of Cancel, so the caller can tell it apart from OK.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub FindByText()
        Dim iNodes As TreeNodeCollection = Me.trvBudget.Nodes
        For Each node As TreeNode In iNodes
            FindRecursive(node)
        Next
    End Sub

    ''' <summary>
    ''' With an empty search box this only expands the tree and resets colours. Otherwise a node
    ''' whose text contains the search text is highlighted and expanded, and its descendants are not
    ''' searched further. A node that does not match has its children checked and then each child is
    ''' searched recursively. The match is a case-sensitive substring test, and the selection ends
    ''' on the last match visited. Example: searching "Lib" under a root "Main" with children
    ''' "Library A" and "Library B" highlights both and leaves "Library B" selected.
    ''' </summary>
    Private Sub FindRecursive(ByVal tNode As TreeNode)
        If txtFind.Text = "" Then
            trvBudget.ExpandAll()
            trvBudget.BackColor = Color.White
            ClearBackColor()
        Else
            If tNode.Text.Contains(txtFind.Text) Then
                tNode.BackColor = Color.Yellow
                trvBudget.SelectedNode = tNode
                tNode.ExpandAll()
            Else
                Dim childNode As TreeNode
                For Each childNode In tNode.Nodes
                    If childNode.Text.Contains(txtFind.Text) Then
                        childNode.BackColor = Color.Yellow
                        trvBudget.SelectedNode = childNode
                        childNode.EnsureVisible()
                    End If
                    FindRecursive(childNode)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same search sequence as the Search button.
    ''' </summary>
    Private Sub txtFind_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ' BeginUpdate and EndUpdate keep the tree from redrawing until the collapse, clear
                ' and highlight steps have all finished.
                Me.trvBudget.BeginUpdate()
                ' The tree is collapsed first, so only the branches around matches end up
                ' expanded.
                Me.trvBudget.CollapseAll()

                ClearBackColor()
                FindByText()

                Me.trvBudget.EndUpdate()
                Me.trvBudget.Refresh()
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor
        Me.trvBudget.BeginUpdate()

        Me.trvBudget.CollapseAll()

        ' Old highlights are cleared before the search so that only the current matches stay
        ' yellow.
        ClearBackColor()
        FindByText()

        Me.trvBudget.EndUpdate()
        Me.trvBudget.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the background of every node, at every depth, to white.
    ''' </summary>
    Private Sub ClearBackColor()
        Dim iNodes As TreeNodeCollection = Me.trvBudget.Nodes
        For Each node As TreeNode In iNodes
            node.BackColor = Color.White
            ClearRecursive(node)
        Next
    End Sub

    Private Sub ClearRecursive(ByVal treeNode As TreeNode)
        For Each childNode As TreeNode In treeNode.Nodes
            childNode.BackColor = Color.White
            ClearRecursive(childNode)
        Next
    End Sub
End Class
