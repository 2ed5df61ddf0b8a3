''' <summary>
''' Side menu for the acquisitions module. The constructor prunes the tree by user permission and
''' system parameter. A node click then opens its screen as a maximized MDI child of
''' BelsaVik.PublicVar.MainForm, or selects the one already open.
''' </summary>
Public NotInheritable Class FrmMenu
    Implements BelsaVik.ItfMenu

    ''' <summary>
    ''' SQL text for the budget-year lookup. Load_CurrentBudget overwrites it on every call, so it
    ''' holds only the last query run.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Budget year as a four-character string, filled by Load_CurrentBudget. It stays "" until the
    ''' first successful load, and a failed load leaves the previous value in place.
    ''' </summary>
    Private curYear As String = ""
    Private APVFlag As String = "0"

    ''' <summary>
    ''' Hands the tree to the host through BelsaVik.ItfMenu after the constructor has pruned it, so
    ''' the host sees only the nodes this user may use.
    ''' </summary>
    Public ReadOnly Property getTreeMenu As TreeView Implements BelsaVik.ItfMenu.getTreeMenu
        Get
            Return trvMenu
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must run first: it creates trvMenu and its designer nodes, which
    ''' AcqPermission looks up by key and removes. Pruning happens once per instance, so a
    ''' permission change made later shows only in a new FrmMenu.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AcqPermission()
    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh with a reload of the current budget year. The base repaint is not
    ''' called here, so callers get the data reload and no forced redraw.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_CurrentBudget()
    End Sub

    ''' <summary>
    ''' formName goes to Type.GetType, so it needs a namespace-qualified name for a type in this
    ''' assembly or an assembly-qualified name. For the Case Else path the type must be a Form with
    ''' a parameterless constructor. FrmManageVendor is special-cased because one form class serves
    ''' several vendor kinds, chosen by args(0).
    ''' </summary>
    Public Sub CallShortcut(ByVal formName As String, ByVal args As String()) _
        Implements BelsaVik.ItfMenu.CallShortcut
        Dim formType = Type.GetType(formName)
        Select Case formType
            Case GetType(FrmManageVendor)
                ' Without a vendor kind there is no way to tell which FrmManageVendor window is
                ' meant, so the shortcut does nothing.
                If args.Length = 0 Then Exit Sub

                ' args(0) is matched against the enum member names as text, case-sensitively. For
                ' example, "penerbit" selects the Node8 branch. Any other text matches no Case,
                ' and nothing opens.
                Select Case args(0)
                    Case BelsaVik.VendorType.petugas.ToString
                        ' Find with searchAllChildren True walks the whole tree, so the node can
                        ' sit at any depth. The synthetic click then runs the same code as a real
                        ' one.
                        trvMenu_NodeMouseClick(Nothing,
                            New TreeNodeMouseClickEventArgs(trvMenu.Nodes.Find("Node7", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case BelsaVik.VendorType.penerbit.ToString
                        trvMenu_NodeMouseClick(Nothing,
                            New TreeNodeMouseClickEventArgs(trvMenu.Nodes.Find("Node8", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case BelsaVik.VendorType.vendor.ToString
                        ' AcqPermission always takes Node9 out of the tree when NodeVendor exists,
                        ' so a detached TreeNode carrying only the name is built instead. This
                        ' works because the click handler reads nothing but e.Node.Name.
                        trvMenu_NodeMouseClick(Nothing,
                            New TreeNodeMouseClickEventArgs(New TreeNode() With {.Name = "Node9"}, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case BelsaVik.VendorType.sponsor.ToString
                        trvMenu_NodeMouseClick(Nothing,
                            New TreeNodeMouseClickEventArgs(trvMenu.Nodes.Find("Node10", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case BelsaVik.VendorType.agency.ToString
                        ' AcqPermission can remove Node111e as well, so the same detached-node
                        ' approach reaches the agency window without depending on the tree.
                        trvMenu_NodeMouseClick(Nothing,
                            New TreeNodeMouseClickEventArgs(New TreeNode() With {.Name = "Node111e"}, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                End Select
            Case Else
                ' Unlike the click handler, this searches every open form of the application, not
                ' just MDI children of the main form. It matches the exact type with Is, so a
                ' subclass instance does not count as already open.
                Dim inst As Form = Windows.Forms.Application.OpenForms.OfType(Of Form).Where(Function(c) c.GetType() Is formType).FirstOrDefault()
                If inst Is Nothing Then
                    ' Activator.CreateInstance uses the parameterless constructor. MdiParent is
                    ' set before Show so the form opens inside the main window rather than as a
                    ' separate top-level window.
                    Dim newForm As Form = CType(Activator.CreateInstance(formType), Form)
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    ' Select activates the existing form without maximizing it again, so a window
                    ' the user restored keeps its size.
                    inst.Select()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Prunes trvMenu by permission flags and system parameters. Nodes(key) returns Nothing for a
    ''' missing key, so each unguarded .Remove() needs that key present at that point, and this
    ''' fixes the order of the steps below. Menu access is enforced only here: the click handler
    ''' checks no permissions itself.
    ''' </summary>
    Private Sub AcqPermission()
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQADMINFLAG") Then
        Else
        End If

        ' Keys looked up on trvMenu.Nodes are top-level nodes only. Nested nodes are reached
        ' through their parent, as with Node2 below.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQSUGGESTWEBFLAG") Then
            trvMenu.Nodes("suggestion").Remove()
        End If

        ' A feature turned off by parameter hides its node for everyone; only when it is on does
        ' the user's own flag decide. For example, UseBookFair false removes bookfair even for a
        ' user holding ACQBOOKFAIR.
        If BelsaVik.Parameters.getParamBool("UseBookFair") Then
            If Not BelsaVik.Member.UserPrivilege.Permission("ACQBOOKFAIR") Then
                trvMenu.Nodes("Node2").Nodes("bookfair").Remove()
            End If
        Else
            trvMenu.Nodes("Node2").Nodes("bookfair").Remove()
        End If

        ' The Node2 child removals must come before Node2 itself is removed further down. After
        ' that, trvMenu.Nodes("Node2") is Nothing and these lookups would throw.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQCASHFLAG") Then
            trvMenu.Nodes("Node2").Nodes("cash").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQORDERFLAG") Then
            trvMenu.Nodes("waitorder").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQQUOTATIONFLAG") Then
            trvMenu.Nodes("Node2").Nodes("quotation").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQEXAMINEFLAG") Then
            trvMenu.Nodes("receipt").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQCOMPLIMENTFLAG") Then
            trvMenu.Nodes("Node4").Remove()
        End If

        ' NodeVendor may be gone from here on, which is why every later NodeVendor access first
        ' checks it for Nothing.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQVENDORFLAG") Then
            trvMenu.Nodes("NodeVendor").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQCLAIMFLAG") Then
            trvMenu.Nodes("claim").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQTRANSACTIONFLAG") Then
            trvMenu.Nodes("transaction").Remove()
        End If

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQSTATISTIC") Then
            trvMenu.Nodes("Statistical").Remove()
        End If

        If BelsaVik.Parameters.getParamBool("UseAcqSerial") Then
            If Not BelsaVik.Member.UserPrivilege.Permission("ACQSERIAL") Then
                trvMenu.Nodes("Serial").Remove()
            End If
        Else
            trvMenu.Nodes("Serial").Remove()
        End If

        ' With UseEDatabase off, the agency vendor node Node111e goes together with edb-node.
        If BelsaVik.Parameters.getParamBool("UseEDatabase") Then
            If Not BelsaVik.Member.UserPrivilege.Permission("ACQEDBFLAG") Then
                trvMenu.Nodes("edb-node").Remove()
            End If
        Else
            trvMenu.Nodes("edb-node").Remove()
            If Not trvMenu.Nodes("NodeVendor") Is Nothing Then
                ' Node111e is assumed present here, since this is the first removal of it. The
                ' later removal is guarded in case this one has already run.
                trvMenu.Nodes("NodeVendor").Nodes("Node111e").Remove()
            End If
        End If

        ' These nodes, and Node2 with whatever children it still holds, are removed for every user
        ' regardless of flags. Their handler cases (history, mailtouser, bookfair, cash,
        ' quotation) stay reachable only through MenuClick or CallShortcut with a node of that
        ' name.
        trvMenu.Nodes("history").Remove()
        trvMenu.Nodes("mailtouser").Remove()

        trvMenu.Nodes("Node2").Remove()

        ' Node9 is removed whenever NodeVendor exists, and Node111e whenever it is still there.
        ' This is why CallShortcut reaches both through detached nodes.
        If Not (trvMenu.Nodes("NodeVendor") Is Nothing) Then
            trvMenu.Nodes("NodeVendor").Nodes("Node9").Remove()
            If Not trvMenu.Nodes("NodeVendor").Nodes("Node111e") Is Nothing Then
                trvMenu.Nodes("NodeVendor").Nodes("Node111e").Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets curYear to the newest year with an active budget (STATUS=1). If the lookup yields
    ''' Nothing, the year comes from the server date instead. Any exception is swallowed, so curYear
    ''' keeps whatever it held before.
    ''' </summary>
    Private Sub Load_CurrentBudget()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "SELECT MAX(YEAR) FROM LIB_ACQBUDGET WHERE STATUS=1"
            curYear = db.GetResult(strSQL)

            ' Only Nothing triggers the fallback. An empty string returned by the lookup would be
            ' kept as the year.
            If curYear Is Nothing Then
                ' The server date comes back formatted as yyyyMMdd, so its first four characters
                ' are the year. For example, a value laid out as YYYYMMDD yields YYYY.
                curYear = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).Substring(0, 4)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lets the host trigger a menu entry in code. The node need not belong to trvMenu, because
    ''' only its Name is read. Sender is Nothing and the click data is fixed to one left click at
    ''' (0,0).
    ''' </summary>
    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements BelsaVik.ItfMenu.MenuClick
        trvMenu_NodeMouseClick(Nothing, New Windows.Forms.TreeNodeMouseClickEventArgs(treeNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>
    ''' Dispatches on the node name alone; names with no Case, such as group nodes, do nothing. Each
    ''' case follows one pattern: find the first MDI child of the main form of that type (TypeOf, so
    ''' subclasses also match) and select it if found. Otherwise it creates the form, sets MdiParent
    ''' before Show, maximizes and shows it, so repeated clicks reuse the open window rather than
    ''' stacking copies.
    ''' </summary>
    Private Sub trvMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvMenu.NodeMouseClick
        Select Case e.Node.Name.ToString
            Case "dashboard"
                ' MdiChildren returns an array built at this call, and a closed form is no longer
                ' in it. Closing a screen and clicking again therefore creates a fresh instance.
                Dim dash As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmDash).FirstOrDefault()
                If dash Is Nothing Then
                    dash = New FrmDash()
                    dash.MdiParent = BelsaVik.PublicVar.MainForm
                    dash.WindowState = FormWindowState.Maximized
                    dash.Show()
                Else
                    dash.Select()
                End If

            Case "SetUnitRole"
                Dim unit As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmGrantUnit).FirstOrDefault()
                If unit Is Nothing Then
                    unit = New FrmGrantUnit
                    unit.MdiParent = BelsaVik.PublicVar.MainForm
                    unit.WindowState = FormWindowState.Maximized
                    unit.Show()
                Else
                    unit.Select()
                End If

            Case "ResourceRecord"
                Dim rsr As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmResourceRecord).FirstOrDefault()
                If rsr Is Nothing Then
                    rsr = New FrmResourceRecord()
                    rsr.MdiParent = BelsaVik.PublicVar.MainForm
                    rsr.WindowState = FormWindowState.Maximized
                    rsr.Show()
                Else
                    rsr.Select()
                End If

            Case "FastACQDash"
                Dim fa As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is frmFastAcqNew).FirstOrDefault()
                If fa Is Nothing Then
                    fa = New frmFastAcqNew()
                    fa.MdiParent = BelsaVik.PublicVar.MainForm
                    fa.WindowState = FormWindowState.Maximized
                    fa.Show()
                Else
                    fa.Select()
                End If

            Case "ACQTRANSAC"
                ' FirstOrDefault with a predicate finds the same form as the
                ' Where(...).FirstOrDefault() style used in other cases; the two are
                ' interchangeable.
                Dim trans As Form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is frmTransac)
                If trans Is Nothing Then
                    trans = New frmTransac()
                    trans.MdiParent = BelsaVik.PublicVar.MainForm
                    trans.WindowState = FormWindowState.Maximized
                    trans.Show()
                Else
                    trans.Select()
                End If

            Case "ACQRollBack"
                Dim frmRollBack As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmAcqRollBack)
                If frmRollBack Is Nothing Then
                    ' The new form is held in its own typed local while the lookup variable stays
                    ' Nothing. Nothing after the If reads either, so the split does not change the
                    ' result.
                    Dim newForm As New FrmAcqRollBack
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmRollBack.Select()
                End If

            Case "SetBudgetPolicy"
                Dim frmSetPolicy As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmSetBudget)
                If frmSetPolicy Is Nothing Then
                    Dim newForm As New FrmSetBudget
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmSetPolicy.Select()
                End If

            Case "SetTypePolicy"
                Dim tPolicy As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is frmSetAcqTypePolicy)
                If tPolicy Is Nothing Then
                    Dim newTPolicy As New frmSetAcqTypePolicy
                    newTPolicy.MdiParent = BelsaVik.PublicVar.MainForm
                    newTPolicy.WindowState = FormWindowState.Maximized
                    newTPolicy.Show()
                Else
                    tPolicy.Select()
                End If

            Case "SetProcessPolicy"
                Dim tPolicy As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is frmSetProcessPolicy)
                If tPolicy Is Nothing Then
                    Dim newPPolicy As New frmSetProcessPolicy
                    newPPolicy.MdiParent = BelsaVik.PublicVar.MainForm
                    newPPolicy.WindowState = FormWindowState.Maximized
                    newPPolicy.Show()
                Else
                    tPolicy.Select()
                End If

            ' history is removed from the tree at construction, so this case runs only when
            ' MenuClick passes a node named history.
            Case "history"
                Dim suggestHistory As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmSuggestionHistory)
                If suggestHistory Is Nothing Then
                    Dim newForm As New FrmSuggestionHistory
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    suggestHistory.Select()
                End If

            Case "suggestion"
                Dim rst As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmSuggestion).FirstOrDefault()
                If rst Is Nothing Then
                    rst = New FrmSuggestion
                    rst.MdiParent = BelsaVik.PublicVar.MainForm
                    rst.WindowState = FormWindowState.Maximized
                    rst.Show()
                Else
                    rst.Select()
                End If

            Case "selectacq"
                Dim frm As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmSelectAcq).FirstOrDefault()
                If frm Is Nothing Then
                    frm = New FrmSelectAcq
                    frm.MdiParent = BelsaVik.PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    frm.Select()
                End If

            Case "waitorder"
                Dim xorder As Form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmWaitOrder)
                If xorder Is Nothing Then
                    xorder = New FrmWaitOrder
                    xorder.MdiParent = BelsaVik.PublicVar.MainForm
                    xorder.WindowState = FormWindowState.Maximized
                    xorder.Show()
                Else
                    xorder.Select()
                End If

            ' quotation, like cash and bookfair, sits under Node2, which is always removed at
            ' construction. Only MenuClick can reach these cases.
            Case "quotation"
                Dim xquot As Form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmQuotation)
                If xquot Is Nothing Then
                    xquot = New FrmQuotation
                    xquot.MdiParent = BelsaVik.PublicVar.MainForm
                    xquot.WindowState = FormWindowState.Maximized
                    xquot.Show()
                Else
                    xquot.Select()
                End If

            Case "receipt"
                Dim xrec As Form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmReceipt)
                If xrec Is Nothing Then
                    xrec = New FrmReceipt
                    xrec.MdiParent = BelsaVik.PublicVar.MainForm
                    xrec.WindowState = FormWindowState.Maximized
                    xrec.Show()
                Else
                    xrec.Select()
                End If

            ' cash is pruned twice over: first by ACQCASHFLAG, then with the whole Node2 group.
            Case "cash"
                Dim cashForm As Form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmCash)
                If cashForm Is Nothing Then
                    cashForm = New FrmCash
                    cashForm.MdiParent = BelsaVik.PublicVar.MainForm
                    cashForm.WindowState = FormWindowState.Maximized
                    cashForm.Show()
                Else
                    cashForm.Select()
                End If

                'Complimentary
            Case "Node41"
                Dim ifrmComp As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmCompliment).FirstOrDefault()
                If ifrmComp Is Nothing Then
                    ifrmComp = New FrmCompliment
                    ifrmComp.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmComp.WindowState = FormWindowState.Maximized
                    ifrmComp.Show()
                Else
                    ifrmComp.Select()
                End If

            Case "Node42"
                Dim ifrmThanks As Form = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmThanks).FirstOrDefault()
                If ifrmThanks Is Nothing Then
                    ifrmThanks = New FrmThanks
                    ifrmThanks.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmThanks.WindowState = FormWindowState.Maximized
                    ifrmThanks.Show()
                Else
                    ifrmThanks.Select()
                End If

            Case "Node7"
                ' FrmManageVendor backs five node names, so the lookup also compares vendorType.
                ' An open petugas window is therefore not reused for Node8, which opens a second
                ' FrmManageVendor set to penerbit. AndAlso runs the CType only after TypeOf has
                ' passed, so other forms never reach the cast.
                Dim ifrmerk As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .Where(Function(c) TypeOf c Is FrmManageVendor AndAlso CType(c, FrmManageVendor).vendorType = BelsaVik.VendorType.petugas).FirstOrDefault()
                If ifrmerk Is Nothing Then
                    ifrmerk = New FrmManageVendor(BelsaVik.VendorType.petugas)
                    ifrmerk.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmerk.WindowState = FormWindowState.Maximized
                    ifrmerk.Show()
                Else
                    ifrmerk.Select()
                End If

            Case "Node8"
                Dim penerbit As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .Where(Function(c) TypeOf c Is FrmManageVendor AndAlso CType(c, FrmManageVendor).vendorType = BelsaVik.VendorType.penerbit).FirstOrDefault()
                If penerbit Is Nothing Then
                    penerbit = New FrmManageVendor(BelsaVik.VendorType.penerbit)
                    penerbit.MdiParent = BelsaVik.PublicVar.MainForm
                    penerbit.WindowState = FormWindowState.Maximized
                    penerbit.Show()
                Else
                    penerbit.Select()
                End If

            ' This node is not in the tree after construction, so CallShortcut and MenuClick are
            ' the only ways into this case.
            Case "Node9"
                Dim ifrmsupplier As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .Where(Function(c) TypeOf c Is FrmManageVendor AndAlso CType(c, FrmManageVendor).vendorType = BelsaVik.VendorType.vendor).FirstOrDefault()
                If ifrmsupplier Is Nothing Then
                    ifrmsupplier = New FrmManageVendor(BelsaVik.VendorType.vendor)
                    ifrmsupplier.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmsupplier.WindowState = FormWindowState.Maximized
                    ifrmsupplier.Show()
                Else
                    ifrmsupplier.Select()
                End If

            Case "Node10"
                Dim ifrmsponsor As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .Where(Function(c) TypeOf c Is FrmManageVendor AndAlso CType(c, FrmManageVendor).vendorType = BelsaVik.VendorType.sponsor).FirstOrDefault()
                If ifrmsponsor Is Nothing Then
                    ifrmsponsor = New FrmManageVendor(BelsaVik.VendorType.sponsor)
                    ifrmsponsor.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmsponsor.WindowState = FormWindowState.Maximized
                    ifrmsponsor.Show()
                Else
                    ifrmsponsor.Select()
                End If

            ' This is the same agency window that CallShortcut opens for VendorType.agency through
            ' a detached node.
            Case "Node111e"
                Dim ifrmageny As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .Where(Function(c) TypeOf c Is FrmManageVendor AndAlso CType(c, FrmManageVendor).vendorType = BelsaVik.VendorType.agency).FirstOrDefault()
                If ifrmageny Is Nothing Then
                    ifrmageny = New FrmManageVendor(BelsaVik.VendorType.agency)
                    ifrmageny.MdiParent = BelsaVik.PublicVar.MainForm
                    ifrmageny.WindowState = FormWindowState.Maximized
                    ifrmageny.Show()
                Else
                    ifrmageny.Select()
                End If

            ' ACQTRANSACTIONFLAG guards this node in the tree, and the form opened is
            ' FrmBudgetHistory.
            Case "transaction"
                Dim frmHis As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmBudgetHistory)
                If frmHis Is Nothing Then
                    Dim his As New FrmBudgetHistory
                    his.MdiParent = BelsaVik.PublicVar.MainForm
                    his.WindowState = FormWindowState.Maximized
                    his.Show()
                Else
                    frmHis.Select()
                End If

            ' mailtouser is removed for every user at construction, so only a programmatic
            ' MenuClick with this name opens FrmMailToUser.
            Case "mailtouser"
                Dim mailtouser As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmMailToUser)
                If mailtouser Is Nothing Then
                    Dim fmailtouser As New FrmMailToUser
                    fmailtouser.MdiParent = BelsaVik.PublicVar.MainForm
                    fmailtouser.WindowState = FormWindowState.Maximized
                    fmailtouser.Show()
                Else
                    mailtouser.Select()
                End If

            Case "claim"
                Dim Claim As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmClaim)
                If Claim Is Nothing Then
                    Dim fclaim As New FrmClaim
                    fclaim.MdiParent = BelsaVik.PublicVar.MainForm
                    fclaim.WindowState = FormWindowState.Maximized
                    fclaim.Show()
                Else
                    Claim.Select()
                End If

            ' budgetreport and vendorreport both use the name frmReport. Each Case is its own
            ' block, so the declarations do not clash.
            Case "budgetreport"
                Dim frmReport As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmBudgetReport)
                If frmReport Is Nothing Then
                    Dim newForm As New FrmBudgetReport
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmReport.Select()
                End If

            Case "vendorreport"
                Dim frmReport As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmOrderStatistic)
                If frmReport Is Nothing Then
                    Dim newForm As New FrmOrderStatistic
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmReport.Select()
                End If

            ' Each serial screen is a distinct form type, so all four can be open at once, one
            ' window each.
            Case "srlMember"
                Dim frmMember As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmAcqSerialSelect)
                If frmMember Is Nothing Then
                    Dim newForm As New FrmAcqSerialSelect
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmMember.Select()
                End If

            Case "srlExtend"
                Dim frmExtend As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmAcqSrlExtend)
                If frmExtend Is Nothing Then
                    Dim newForm As New FrmAcqSrlExtend
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmExtend.Select()
                End If

            Case "srlCancel"
                Dim frmCancel As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmAcqSrlCancel)
                If frmCancel Is Nothing Then
                    Dim newForm As New FrmAcqSrlCancel
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    frmCancel.Select()
                End If

            Case "srlClaim"
                Dim srlClaimForm As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmAcqSrlClaim)
                If srlClaimForm Is Nothing Then
                    Dim newForm As New FrmAcqSrlClaim
                    newForm.MdiParent = BelsaVik.PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    srlClaimForm.Select()
                End If

            ' The tree node for this case exists only when UseBookFair is on and the user holds
            ' ACQBOOKFAIR, and even then it is removed with Node2.
            Case "bookfair"
                Dim frmBf As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmBookFair)
                If frmBf Is Nothing Then
                    Dim newBookFair As New FrmBookFair
                    newBookFair.MdiParent = BelsaVik.PublicVar.MainForm
                    newBookFair.WindowState = FormWindowState.Maximized
                    newBookFair.Show()
                Else
                    frmBf.Select()
                End If

            ' These EDB screens open whatever the UseEDatabase parameter says; that parameter only
            ' controls whether edb-node stays in the tree.
            Case "edb-apvtrial"
                Dim edbApvTrialForm As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBApvTrial)
                If edbApvTrialForm Is Nothing Then
                    Dim newEDBApvTrial As New FrmEDBApvTrial
                    newEDBApvTrial.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBApvTrial.WindowState = FormWindowState.Maximized
                    newEDBApvTrial.Show()
                Else
                    edbApvTrialForm.Select()
                End If

            Case "edb-trial"
                Dim edbTrialForm As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBTrial)
                If edbTrialForm Is Nothing Then
                    Dim newEDBTrial As New FrmEDBTrial
                    newEDBTrial.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBTrial.WindowState = FormWindowState.Maximized
                    newEDBTrial.Show()
                Else
                    edbTrialForm.Select()
                End If

            Case "edb-order"
                Dim edbOrderForm As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBOrder)
                If edbOrderForm Is Nothing Then
                    ' FrmEDBOrder and FrmEDBUse are created with explicit empty parentheses, which
                    ' calls the same parameterless constructor as the other cases.
                    Dim newEDBOrder As New FrmEDBOrder()
                    newEDBOrder.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBOrder.WindowState = FormWindowState.Maximized
                    newEDBOrder.Show()
                Else
                    edbOrderForm.Select()
                End If

            Case "edb-receipt"
                Dim frmEDBRcpt As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBReceipt)
                If frmEDBRcpt Is Nothing Then
                    Dim newEDBRcpt As New FrmEDBReceipt
                    newEDBRcpt.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBRcpt.WindowState = FormWindowState.Maximized
                    newEDBRcpt.Show()
                Else
                    frmEDBRcpt.Select()
                End If

            Case "edb"
                Dim frmUse As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBUse)
                If frmUse Is Nothing Then
                    Dim newEDBUse As New FrmEDBUse()
                    newEDBUse.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBUse.WindowState = FormWindowState.Maximized
                    newEDBUse.Show()
                Else
                    frmUse.Select()
                End If

            Case "edb-renew"
                Dim frmRenew As Form = BelsaVik.PublicVar.MainForm.MdiChildren _
                    .FirstOrDefault(Function(c) TypeOf c Is FrmEDBRenewal)
                If frmRenew Is Nothing Then
                    Dim newEDBRenew As New FrmEDBRenewal
                    newEDBRenew.MdiParent = BelsaVik.PublicVar.MainForm
                    newEDBRenew.WindowState = FormWindowState.Maximized
                    newEDBRenew.Show()
                Else
                    frmRenew.Select()
                End If

        End Select
    End Sub

End Class
