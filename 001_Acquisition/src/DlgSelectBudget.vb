' Shows the budget units of the active budget year as a tree, lets the user search it by text, and
' exposes the picked unit's details to the caller. The constructor reads the active year, builds
' the icon legend, then builds the tree. Load_tree adds root units, and FillChild recurses
' depth-first to add their children. DrawIconColor picks each node's icon from the shared imgIcon
' list, which createColorImage fills from the location's colour settings. Selecting a node runs
' trvBudget_AfterSelect, which fills the text boxes and fields that the read-only properties
' return once the dialog closes with OK.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database


Public Class DlgSelectBudget
    Inherits _inheritForm
    ''' <summary>
    ''' Used as the second part of every error code shown by the Catch blocks, for example
    ''' "06.&lt;formId&gt;.3.1" from Load_tree.
    ''' </summary>
    Dim formId As Integer = GlobalVar._DlgSelectBudget
    Dim objBudget As New Budget
    Dim strSQL As String = ""
    Dim _ErrorTitle As String = ""
    ''' <summary>
    ''' Holds the first four characters of the active budget's YEAR, or "" when no budget has
    ''' STATUS=1; trvBudget_AfterSelect filters on it, not on the year passed to Load_tree.
    ''' </summary>
    Dim curYear As String = ""
    Dim tvdt As New DataTable("TreeNodeData")
    Dim yDt As New DataTable("year")
    Dim dr2() As DataRow
    Dim navYear As String = ""
    Dim PARENTUP As String = ""
    Dim BudgetID As String = ""
    Dim myBudgetID As String = ""
    ''' <summary>
    ''' lendFlag, transferFlag and statusFlag stay 0 until a node is selected; trvBudget_AfterSelect
    ''' then copies them from the selected row.
    ''' </summary>
    Dim lendFlag As Integer = 0
    Dim transferFlag As Integer = 0
    Dim statusFlag As Integer = 0
    Dim objClass As New AcqClass
    Dim UserID As String = ""
    Dim UNITID As String = ""
    Dim UPID As String = ""
#If True Then
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtFind.Focus()

        Dim db As New Database.DbExecute()
        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET"
        yDt = db.GetRows(strSQL)

        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET WHERE STATUS=1"
        curYear = db.GetResult(strSQL)

        ' With no active budget, curYear stays "" and Load_tree filters on year ''.
        If curYear = "" Then
        Else
            ' The stored year keeps only its first four characters; a value shorter than four
            ' characters makes Substring throw, and nothing here catches it.
            curYear = curYear.Substring(0, 4)
        End If

        ' The legend must run before Load_tree so imgIcon already holds the colour images that the
        ' tree nodes point to by index.
        Load_budgetColorSetting()
        Load_tree(curYear)
    End Sub
#End If
    ''' <summary>
    ''' The getters return values captured by the latest trvBudget_AfterSelect, so they hold the
    ''' first root's data right after construction and the clicked node's data after that.
    ''' </summary>
    Public Property _ApproverID As String
        Get
            Return UserID
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _ApproverName As String
        Get
            Return txtApprover.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _Year As String
        Get
            Return txtMainYear.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _NameTH As String
        Get
            Return txtNameTH.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _NameENG As String
        Get
            Return txtNameENG.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _BudgetID As String
        Get
            Return myBudgetID
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _UPID As String
        Get
            Return UPID
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _Unitid As String
        Get
            Return UNITID
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _Code As String
        Get
            Return txtCode.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _Amount As String
        Get
            Return txtAmount.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property _Balance As String
        Get
            Return txtBalance.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property _BalanceTemp As String
        Get
            Return txtBalanceTemp.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' 0 until a node is selected, then the selected row's lendflag converted with CInt.
    ''' </summary>
    Public Property _LendFlag As Integer
        Get
            Return lendFlag
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    Public Property _TransferFlag As Integer
        Get
            Return transferFlag
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    Public Property _StatusFlag As Integer
        Get
            Return statusFlag
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    ''' <summary>
    ''' Reads the unit policy rows for upid and keeps only the last row's values. Status 2 gives
    ''' black. An amount whose text is exactly "0" gives orange. Otherwise, with copyflag 0, a
    ''' non-empty RECBORRMONEY gives green before LENDMONEY gives red; with copyflag set, LENDMONEY
    ''' is checked first. With no rows, every value stays empty or zero and the result is black.
    ''' </summary>
    Private Function DrawColor(ByVal upid As String) As Color
        Try
            strSQL = "select uc.amount,uc.RECBORRMONEY,uc.LENDMONEY,b.copyflag,b.status from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and upid=" & upid & ""
            Dim dt As New DataTable
            Dim db As New Database.DbExecute()
            dt = db.GetRows(strSQL)
            Dim recborr As String = ""
            Dim lend As String = ""
            Dim amount As String = ""
            Dim copyflag As Integer = 0

            Dim status As Integer = 0
            For i = 0 To dt.Rows.Count - 1
                recborr = dt.Rows(i)("RECBORRMONEY").ToString
                lend = dt.Rows(i)("LENDMONEY").ToString
                amount = dt.Rows(i)("AMOUNT").ToString
                copyflag = CInt(dt.Rows(i)("copyflag").ToString)
                status = CInt(dt.Rows(i)("status").ToString)
            Next
            If status <> 2 Then
                If copyflag = 0 Then
                    If amount = "0" Then
                        Return Color.Orange
                    Else
                        ' DBNull.ToString gives "", so a non-empty value means the column held
                        ' data; comparing with vbNullString matches the same empty text in VB.
                        If recborr <> "" Or recborr <> vbNullString Then
                            Return Color.Green
                        ElseIf lend <> "" Or lend <> vbNullString Then
                            Return Color.Red
                        Else
                            Return Color.Black
                        End If
                    End If
                Else
                    If amount = "0" Then
                        Return Color.Orange
                    Else
                        If lend <> "" Or lend <> vbNullString Then
                            Return Color.Red
                        Else
                            If recborr <> "" Or recborr <> vbNullString Then
                                Return Color.Green
                            Else
                                Return Color.Black
                            End If
                        End If
                    End If
                End If
            Else
                Return Color.Black
            End If



        Catch ex As Exception
            ' After the message the function returns the default Color (Color.Empty).
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Returns an image index for imgIcon. A last-row status of "3" gives 2; a balance or
    ''' balancetemp of 0 gives 1; anything else gives 0. For example, balance 1500 with balancetemp
    ''' 0 gives 1.
    ''' </summary>
    Private Function DrawIconColor(ByVal upid As String) As Integer
        Dim db As New Database.DbExecute()
        Try
            Dim dt As New DataTable
            Dim amount As Double = 0.0
            Dim balance As Double = 0.0
            Dim balancetemp As Double = 0.0
            Dim status As String = ""
            Dim copyflag As Integer = 0
            Dim LENDMONEY As Integer = 0
            Dim RECBORRMONEY As String = ""
            Dim LENDMONEY1 As String = ""
            strSQL = "select uc.amount,uc.balance,uc.balancetemp,uc.RECBORRMONEY,uc.LENDMONEY,b.copyflag,b.status from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and upid=" & upid & ""
            dt = db.GetRows(strSQL)
            ' No rows falls through and returns 0, the Integer default, like a spendable unit.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                For Each dr As DataRow In dt.Rows
                    ' CDbl on an empty column text throws, so a NULL amount or balance lands in
                    ' the Catch and the result is 0.
                    amount = CDbl(dr("amount").ToString)
                    balance = CDbl(dr("balance").ToString)
                    balancetemp = CDbl(dr("balancetemp").ToString)
                    status = dr("status").ToString
                    RECBORRMONEY = dr("RECBORRMONEY").ToString
                    LENDMONEY1 = dr("LENDMONEY").ToString
                Next
                If status = "3" Then
                    Return 2
                Else
                    If balance = 0.0 Then
                        Return 1
                    Else
                        If balancetemp = 0.0 Then
                            Return 1
                        Else
                            Return 0
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function
    ''' <summary>
    ''' Only builds and returns the child query text for the given parentup, leaving out status 2;
    ''' it runs nothing.
    ''' </summary>
    Private Function ChildTree(ByVal parent As String) As String
        strSQL = "select u.unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and parentup=" & parent & " and uc.status<>2"
        Return strSQL
    End Function
    ''' <summary>
    ''' Rebuilds trvBudget from scratch for one year. Only root policies (parentup=0, status not 2)
    ''' are read here, and FillChild adds each subtree before the next root is added.
    ''' </summary>
    Public Sub Load_tree(ByVal year As String)
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The English name is aliased as unitnamethai so the loop below reads one column
                ' name for both cultures.
                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.year='" & year & "' and uc.parentup=0 and uc.status<>2 order by uc.unitid"
            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.parentup from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.year='" & year & "' and uc.parentup=0 and uc.status<>2 order by uc.unitid"
            End If

            Dim db As New Database.DbExecute()
            Dim dt As DataTable = db.GetRows(strSQL)
            trvBudget.Nodes.Clear()
            ' trvBudget shares imgIcon with the legend tree, so an icon index here shows the same
            ' coloured circle as the matching legend entry.
            trvBudget.ImageList = imgIcon
            For Each dr As DataRow In dt.Rows
                If CInt(dr("parentup")) = 0 Then
                    Dim tmpup As String = dr("upid").ToString
                    ' DrawIconColor runs three times per node, once for each image index argument
                    ' and once for SelectedImageIndex, and each call queries the database.
                    Dim tmpNode As New TreeNode(dr("unitnamethai").ToString, DrawIconColor(tmpup), DrawIconColor(tmpup))
                    tmpNode.Text = dr("unitnamethai").ToString
                    tmpNode.Tag = dr("upid").ToString
                    tmpNode.SelectedImageIndex = DrawIconColor(tmpup)
                    trvBudget.Nodes.Add(tmpNode)
                    tmpNode.Expand()
                    FillChild(tmpNode, tmpup, year)
                End If
            Next

            trvBudget.ExpandAll()

            Dim tvNodes As TreeNodeCollection = trvBudget.Nodes
            If tvNodes.Count > 0 Then
                ' Selecting the first root raises AfterSelect, so the detail fields and properties
                ' hold that root's data at once.
                trvBudget.SelectedNode = tvNodes(0)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one TreeNode under parent for each child policy of IID in the given year, then recurses
    ''' into it. The recursion ends at a unit with no children, so a parentup cycle in the data
    ''' would never end. It returns 0 on every path, including after a caught error.
    ''' </summary>
    Public Function FillChild(ByVal parent As TreeNode, ByVal IID As String, ByVal year As String) As Integer
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select u.unitnameeng as unitnamethai,uc.upid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & year & "' and uc.status<>2 order by uc.unitid"
            Else
                strSQL = "select u.unitnamethai,uc.upid from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.parentup=" & IID & " and b.year='" & year & "' and uc.status<>2 order by uc.unitid"
            End If

            Dim db As New Database.DbExecute()
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim _upid As String = dr("upid").ToString
                    Dim tmpNode As New TreeNode(dr("unitnamethai").ToString, DrawIconColor(_upid), DrawIconColor(_upid))
                    tmpNode.Text = dr("unitnamethai").ToString
                    tmpNode.Tag = dr("upid").ToString
                    tmpNode.SelectedImageIndex = DrawIconColor(_upid)
                    parent.Nodes.Add(tmpNode)
                    tmpNode.Expand()
                    FillChild(tmpNode, _upid, year)
                Next

                Return 0
            Else
                Return 0
            End If
        Catch ex As Exception
            ' An error is caught at the depth where it happens, so the caller's loop goes on with
            ' the remaining siblings.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Loads the selected unit's policy for curYear into the form. The row whose upid equals the
    ''' node Tag is used, and a later matching row overwrites an earlier one.
    ''' </summary>
    Private Sub trvBudget_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvBudget.AfterSelect
        Try
            Dim dt As New DataTable
            Dim dt2 As New DataTable
            Dim rowDr As New DataTable
            dt = objBudget.QueryBudgetNamebyUpid(CStr(e.Node.Tag), curYear)

            Dim amountL As Double = 0.0
            If dt.Rows.Count > 0 Then

                For Each dr As DataRow In dt.Rows
                    ' Tag holds upid as a String, so this compares the two texts.
                    If dr("upid").ToString = e.Node.Tag Then

                        UPID = dr("upid").ToString
                        UNITID = dr("unitid").ToString
                        myBudgetID = dr("budgetid").ToString
                        PARENTUP = dr("parentup").ToString
                        txtMainYear.Text = dr("year").ToString
                        txtNameTH.Text = dr("unitnamethai").ToString
                        txtNameENG.Text = dr("unitnameeng").ToString
                        txtCode.Text = dr("unitcode").ToString
                        ' For example, an amount of 1234.5 becomes "1,234.50" with the current
                        ' culture's separators.
                        txtAmount.Text = CDbl(dr("amount").ToString).ToString("#,##0.00")
                        txtBalance.Text = CDbl(dr("balance").ToString).ToString("#,##0.00")
                        txtBalanceTemp.Text = CDbl(dr("balancetemp").ToString).ToString("#,##0.00")

                        txtApprover.Text = objClass.GetUserNameByMemberid(dr("userid").ToString)
                        UserID = dr("userid").ToString

                        ' The date text is passed through the Dates helper with "/" and then
                        ' CDate. A date that fails to parse jumps to the Catch, so the fields set
                        ' earlier keep the new row's values while the later ones keep the previous
                        ' selection's.
                        dtpStart.Value = CDate(BelsaVik.Dates.DateTime.Format(dr("startdate").ToString, "/"))
                        dtpEnd.Value = CDate(BelsaVik.Dates.DateTime.Format(dr("enddate").ToString, "/"))
                        dtpLASTUSEDATE.Value = CDate(BelsaVik.Dates.DateTime.Format(dr("LASTUSEDATE").ToString, "/"))
                        dtpLASTTRANSACDATE.Value = CDate(BelsaVik.Dates.DateTime.Format(dr("LASTTRANSACDATE").ToString, "/"))
                        transferFlag = CInt(dr("transferflag").ToString)
                        lendFlag = CInt(dr("lendflag").ToString)
                        statusFlag = CInt(dr("status").ToString)

                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Retry, not Cancel, tells the caller that no budget was picked.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the colour setting rows for the current LocationID. b_status1 becomes image 0 and
    ''' b_status2 becomes image 1, each with a legend node in trvNote. More than one row overwrites
    ''' the images but adds another pair of legend nodes.
    ''' </summary>
    Private Sub Load_budgetColorSetting()
        Try
            trvNote.ImageList = imgIcon
            Dim dt As New DataTable
            Dim db As New Database.DbExecute()
            strSQL = "select * from lib_acqsetting where locationid=" & BelsaVik.Library.LibConfig.LocationID & ""
            dt = db.GetRows(strSQL)

            For Each dr As DataRow In dt.Rows
                createColorImage(dr("b_status1").ToString, 0, getMessage("สามารถใช้งบประมาณได้"))
                createColorImage(dr("b_status2").ToString, 1, getMessage("ไม่สามารถใช้งบประมาณได้"))
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) + vbNewLine + ex.Message, _ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub createColorImage(_color As String, index As Integer, description As String)
        ' The circle is drawn at the ImageList size, so it fills the whole icon slot.
        Dim img As New Bitmap(imgIcon.ImageSize.Width, imgIcon.ImageSize.Height)
        Dim Node As TreeNode
        Using g As Graphics = Graphics.FromImage(img)
            ' FromHtml accepts "#RRGGBB" text and known colour names; anything else throws, and
            ' Load_budgetColorSetting catches it.
            Using brush As New SolidBrush(ColorTranslator.FromHtml(_color))
                g.FillEllipse(brush, 0, 0, img.Width, img.Height)
            End Using
            ' Add appends at position Count, so a new image lands at the requested index only when
            ' index equals Count.
            If index < imgIcon.Images.Count Then
                imgIcon.Images(index) = img
            Else
                imgIcon.Images.Add(img)
            End If
            g.Dispose()
        End Using
        Node = New TreeNode(description, index, index)
        trvNote.Nodes.Add(Node)

    End Sub

    ''' <summary>
    ''' Runs FindRecursive on each root; the txtFind_KeyDown and btnSearch_Click handlers collapse
    ''' the tree and clear earlier highlights first.
    ''' </summary>
    Private Sub FindByText()
        Dim tvNodes As TreeNodeCollection = trvBudget.Nodes
        For Each tNode As TreeNode In tvNodes
            FindRecursive(tNode)
        Next tNode
    End Sub

    ' Find Node in Tree View and highlight it
    Private Sub FindRecursive(ByVal tNode As TreeNode)
        ' An empty search expands everything and removes all highlights instead of matching.
        If txtFind.Text = "" Then
            trvBudget.ExpandAll()
            trvBudget.BackColor = Color.White
            ClearBackColor()
        Else
            ' Contains is case-sensitive. A matching node is not searched further, so matches
            ' below it are not highlighted.
            If tNode.Text.Contains(txtFind.Text) Then
                tNode.BackColor = Color.Yellow
                ' Each match changes SelectedNode and raises AfterSelect, so the last match found
                ' becomes the loaded selection.
                trvBudget.SelectedNode = tNode
                tNode.ExpandAll()
            Else
                ' A matching child is highlighted here and again in its own recursive call;
                ' EnsureVisible expands its ancestors in the collapsed tree.
                For Each cNode As TreeNode In tNode.Nodes
                    If cNode.Text.Contains(txtFind.Text) Then
                        cNode.BackColor = Color.Yellow
                        trvBudget.SelectedNode = cNode
                        cNode.EnsureVisible()
                    End If
                    FindRecursive(cNode)
                Next
            End If
        End If

    End Sub
    Private Sub txtFind_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFind.KeyDown
        ' Only Enter starts a search; all other keys are ignored.
        Select Case e.KeyCode
            Case Keys.Enter
                Cursor = Cursors.WaitCursor
                ' BeginUpdate stops repainting during the collapse, clear and search, and
                ' EndUpdate turns it back on, so each step does not redraw the tree.
                trvBudget.BeginUpdate()
                ' Collapsing first leaves only the paths to matches expanded after EnsureVisible
                ' and ExpandAll.
                trvBudget.CollapseAll()
                ClearBackColor()

                FindByText()

                trvBudget.EndUpdate()
                trvBudget.Refresh()
                Cursor = Cursors.Default
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Runs the same sequence as pressing Enter in txtFind.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Cursor = Cursors.WaitCursor
        trvBudget.BeginUpdate()
        trvBudget.CollapseAll()
        ClearBackColor()

        FindByText()

        trvBudget.EndUpdate()
        trvBudget.Refresh()
        Cursor = Cursors.Default
    End Sub

#Region "Clear TreeView BackColor"
    ''' <summary>
    ''' Sets every node's BackColor to White, which removes search highlights.
    ''' </summary>
    Private Sub ClearBackColor()
        Dim tvNodes As TreeNodeCollection = trvBudget.Nodes
        ' loop through all root nodes
        For Each tNode As TreeNode In tvNodes
            tNode.BackColor = Color.White
            ClearRecursive(tNode)
        Next tNode

    End Sub

    ''' <summary>
    ''' Resets only descendants of the node passed in; ClearBackColor resets the root nodes.
    ''' </summary>
    Private Sub ClearRecursive(ByVal treeNode As TreeNode)
        For Each cNode As TreeNode In treeNode.Nodes
            cNode.BackColor = Color.White
            ClearRecursive(cNode)

        Next cNode

    End Sub

#End Region

End Class
