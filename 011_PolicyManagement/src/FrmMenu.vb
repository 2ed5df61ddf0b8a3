' Builds the policy-management navigation tree and turns node clicks into MDI child windows of
' PublicVar.MainForm. At construction the designer tree is pruned according to parameters, system
' controls and user privileges, so hidden features have no node to click. Real mouse clicks,
' MenuClick calls and CallShortcut requests for template lists all end in the NodeMouseClick
' handler. That handler maps a node key to a form type and either focuses the open child of that
' type or creates, maximizes and shows a new one. CallShortcut also opens other forms by type
' name, using the same open-or-focus rule directly.
Imports BelsaVik

''' <summary>
''' Exposes its tree through ItfMenu. The interface members either hand the tree out, replay a click
''' into the handler below, or repeat that handler's open-or-focus rule for a type given by name.
''' </summary>
Public Class FrmMenu
    Implements ItfMenu
#Region "Common Function"

    ''' <summary>
    ''' removeMenu is called here, so the pruning reflects parameters and privileges as they are at
    ''' construction time. Nodes removed then are not re-added by any code in this class.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' removeMenu looks nodes up by key in tvPOMenu, so it can only run after
        ' InitializeComponent has created them.
        removeMenu()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Hands out the live TreeView object itself. Callers that walk or change its nodes therefore
    ''' work on the same pruned tree that the click handler reads.
    ''' </summary>
    Public ReadOnly Property getTreeMenu() As TreeView Implements ItfMenu.getTreeMenu
        Get
            Return tvPOMenu
        End Get
    End Property

    ''' <summary>
    ''' Opens a form given its type name. Template lists are routed through their tree nodes so that
    ''' the per-template-type lookup in the click handler applies; every other type uses a plain
    ''' one-window-per-type rule. Example: a name resolving to FrmTemplateList with args {"Hold"}
    ''' simulates a click on mnuHoldTemplate, while a name resolving to FrmPOLocation opens or
    ''' focuses that form directly.
    ''' </summary>
    Public Sub CallShortcut(formName As String, args() As String) Implements ItfMenu.CallShortcut


        ' Type.GetType without an assembly name looks only in the calling assembly and the core
        ' library. formName must therefore be a namespace-qualified name reachable that way, and
        ' the Case Else path needs a resolved type for Activator.CreateInstance.
        Dim ty As Type = Type.GetType(formName)
        ' Select Case True runs the first Case whose expression is True, so the template check is
        ' tried before the generic path.
        Select Case True
            ' FrmTemplateList is built with a TemplateType argument and may be open once per
            ' template type. The matching tree-node cases in the handler take care of both, so
            ' this branch only picks the right node.
            Case ty Is GetType(FrmTemplateList)
                ' Without a template type there is no node to pick, so the request is ignored
                ' rather than opening an arbitrary template list.
                If args.Length = 0 Then
                    Return
                End If
                ' args(0) is compared exactly and case-sensitively with the enum member names. A
                ' value such as "hold", or an unknown name, matches no Case and nothing opens.
                Select Case args(0)
                    Case TemplateType.Bibliography.ToString
                        ' Nodes.Find with True searches every level of the tree, so the node is
                        ' found whatever group holds it. The synthetic event carries the node; the
                        ' handler never reads the Nothing sender, the button or the coordinates.
                        ' The node must have survived removeMenu, because the handler reads e.Node
                        ' directly.
                        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(tvPOMenu.Nodes.Find("mnuBibTemplate", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))

                    Case TemplateType.Hold.ToString
                        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(tvPOMenu.Nodes.Find("mnuHoldTemplate", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case TemplateType.Article.ToString
                        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(tvPOMenu.Nodes.Find("mnuArticleTemplate", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case TemplateType.Auth.ToString
                        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(tvPOMenu.Nodes.Find("mnuAuthTemplate", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    ' Each TemplateType handled here has its own node key and a matching handler
                    ' Case below. A member without both would be silently ignored by this Select.
                    Case TemplateType.RDA.ToString
                        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(tvPOMenu.Nodes.Find("mnuRDATemplate", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))

                End Select

            Case Else

                ' Matches on the exact runtime type (GetType Is ty), unlike the handler's TypeOf
                ' checks, which also accept subclasses. Only the first matching child is used.
                Dim fm = PublicVar.MainForm.MdiChildren.Where(Function(c) c.GetType Is ty).FirstOrDefault
                If fm Is Nothing Then
                    ' Activator.CreateInstance(Type) calls the public parameterless constructor,
                    ' so forms that need constructor arguments cannot be opened through this path.
                    Dim frm As Form = Activator.CreateInstance(ty)
                    ' Setting MdiParent before Show makes the form open inside the main window
                    ' rather than as a separate top-level window.
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    ' Activates the existing child instead of opening a second copy of the same
                    ' type.
                    fm.Select()
                End If
        End Select


    End Sub

#End Region

    ''' <summary>
    ''' Lets callers trigger any node as if it were left-clicked once. The handler's rules still
    ''' apply: a node with children does nothing, and an unlisted key opens nothing.
    ''' </summary>
    Public Sub MenuClick(treeNode As TreeNode) Implements ItfMenu.MenuClick
        Call tvPOMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>
    ''' Prunes tvPOMenu in place. Child nodes are removed before their group is considered, because
    ''' once a group is gone its key lookup returns Nothing and a later .Nodes access on it would
    ''' fail. The IsNothing guard near the end covers exactly that case. RemoveByKey ignores a
    ''' missing child key, but the Nodes(key) indexer followed by Remove() needs the node to be
    ''' present.
    ''' </summary>
    Private Sub removeMenu()
        ' With the CirPartDeposit parameter off, the deposit entry disappears from the circulation
        ' group, so its handler case cannot be reached from the tree.
        If Not Parameters.getParamBool("CirPartDeposit") Then
            tvPOMenu.Nodes("mnuPOCir").Nodes.RemoveByKey("mnuPOCirDeposit")
        End If

        'กรณีมีการใช้ระบบ - ้ฝากหลักประกัน/คืนเงินฝาก
        If Not Parameters.getParamBool("CirPartDD") Then
            ' Same pattern for the CirPartDD parameter and the mnuDDPolicy entry. Both removals
            ' must come before the possible removal of mnuPOCir below.
            tvPOMenu.Nodes("mnuPOCir").Nodes.RemoveByKey("mnuDDPolicy")
        End If

        'เมนูที่ยังไม่ใช้งาน
        tvPOMenu.Nodes("mnuPOCat").Nodes.RemoveByKey("mnuMergeTag")
        tvPOMenu.Nodes("mnuPOCat").Nodes.RemoveByKey("mnuSpineTemplate")
        tvPOMenu.Nodes("mnuPOCat").Nodes.RemoveByKey("mnuSpineColor")

        ' System control "11" gates the card-template entry inside the patron group. Like the
        ' circulation children, this runs before the patron group check, so mnuPOPatron still
        ' exists here.
        If Not getSystemControl("11") Then
            tvPOMenu.Nodes("mnuPOPatron").Nodes.RemoveByKey("mnuManageCardTemplate")
        End If


        'กรณีไม่ใช่ผู้ดูแลระบบ
        If Not UserPrivilege.Permission("OFFICERPRIVFLAG") Then
            ' Nested indexers: both munPOConfig and its mnuPOOfficer child must exist in the
            ' designer tree. A missing key returns Nothing, and Remove() would then be called on
            ' it.
            tvPOMenu.Nodes("munPOConfig").Nodes("mnuPOOfficer").Remove()
        End If

        ' POLICYPRIVFLAG controls two places: the parameter entry inside the config group, and
        ' mnuPOLocation, which sits at the root rather than under munPOConfig.
        If Not UserPrivilege.Permission("POLICYPRIVFLAG") Then
            tvPOMenu.Nodes("munPOConfig").Nodes("mnuPOParameter").Remove()
            tvPOMenu.Nodes("mnuPOLocation").Remove()
        End If

        ' And evaluates both calls, with no short-circuit. The config group goes only when the
        ' user lacks both flags, after both checks above have already removed its officer and
        ' parameter entries. Example: OFFICERPRIVFLAG true and POLICYPRIVFLAG false leaves
        ' munPOConfig in place, holding mnuPOOfficer.
        If Not UserPrivilege.Permission("POLICYPRIVFLAG") And Not UserPrivilege.Permission("OFFICERPRIVFLAG") Then
            tvPOMenu.Nodes("munPOConfig").Remove()
        End If

        ' From here on, each root group is removed whole when its privilege flag is false. These
        ' indexers expect each key to exist at the root level of the tree.
        If Not UserPrivilege.Permission("ACQADMINFLAG") Then
            tvPOMenu.Nodes("mnuPOAcq").Remove()
        End If

        If Not UserPrivilege.Permission("OPERATECIRPRIVFLAG") Then
            ' Removing the circulation group also discards its children, including any the
            ' parameter checks above left in place. Afterwards tvPOMenu.Nodes("mnuPOCir") yields
            ' Nothing.
            tvPOMenu.Nodes("mnuPOCir").Remove()
        End If

        If Not UserPrivilege.Permission("PATRONPRIVFLAG") Then
            tvPOMenu.Nodes("mnuPOPatron").Remove()
        End If

        If Not UserPrivilege.Permission("WORKSHEETPRIVFLAG") Then
            tvPOMenu.Nodes("mnuTemplate").Remove()
        End If

        If Not UserPrivilege.Permission("OPERATECATPRIVFLAG") Then
            tvPOMenu.Nodes("mnuPOCat").Remove()
        End If

        If Not UserPrivilege.Permission("SRLPRIVFLAG") Then
            tvPOMenu.Nodes("mnuPOSerial").Remove()
        End If

        If Not UserPrivilege.Permission("AUTHADMINFLAG") Then
            tvPOMenu.Nodes("mnuPOAuth").Remove()
        End If

        If Not UserPrivilege.Permission("CRLADMIN") Then
            tvPOMenu.Nodes("mnuGlobalList").Remove()
        End If


        If Not UserPrivilege.Permission("INVADMIN") Then
            tvPOMenu.Nodes("mnuPOInv").Remove()
        End If

        ' Removes the mnuPOrd entry only when system control "29" is off and the user also lacks
        ' CIRRDPPRIVFLAG; either one keeps it.
        If Not getSystemControl("29") Then
            If Not UserPrivilege.Permission("CIRRDPPRIVFLAG") Then
                ' Covers the case where the whole circulation group was already removed above for
                ' missing OPERATECIRPRIVFLAG.
                If Not IsNothing(tvPOMenu.Nodes("mnuPOCir")) Then
                    tvPOMenu.Nodes("mnuPOCir").Nodes.RemoveByKey("mnuPOrd")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Central dispatcher for every node click, real or simulated by MenuClick and CallShortcut. It
    ''' reads only e.Node, so sender may be Nothing. Leaf nodes are mapped by key to a form type.
    ''' </summary>
    Private Sub tvPOMenu_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvPOMenu.NodeMouseClick
        Select Case True
            ' Nodes with children act as group headers and open nothing. A group key listed below
            ' (mnuPOCat, mnuPOCir, mnuPOAcq, mnuPOInv) therefore reaches its Case only when that
            ' node has no child nodes left, for example after removeMenu pruned them all.
            Case e.Node.Nodes.Count > 0 '-- ถ้ามีข้อมูลตัวลูก ไม่เรียกใช้ฟังก์ชั่น
                Return
        End Select

        ' Both sides are lower-cased, so matching ignores case in node keys: a node named
        ' "mnuPOPTPatrontype" or "mnupoptpatrontype" reaches the same Case.
        Select Case e.Node.Name.ToLower
            Case "mnuDashBoard".ToLower
                ' Open-or-focus pattern repeated by each Case. It takes the first MDI child whose
                ' type is, or derives from, the target form. If there is none, it creates the form
                ' as a maximized MDI child of PublicVar.MainForm and shows it; otherwise it
                ' selects the existing window. A second window is never opened while one of that
                ' type is open.
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmDash).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmDash
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOParameter".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOAdmin).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOAdmin
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOOfficer".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOOfficer).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOOfficer
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOLocation".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOLocation).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOLocation
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOPTPatrontype".ToLower()


                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOPatrontype).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOPatrontype
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOPTprefix".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOPrefix).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOPrefix
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOPTagenciesposition".ToLower()
                ' The key and the form name differ here. The mapping exists only in this Case, so
                ' renaming either side means updating it.
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPoMember).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPoMember
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOPTfacultyprogram".ToLower()

                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOFacultyProgramLine).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOFacultyProgramLine
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuManageCardTemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCardTemplate).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCardTemplate
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' The catalog group key opens FrmDash, the same form as mnuDashBoard. Whichever is
            ' used first creates the single FrmDash window, and the other just selects it.
            Case "mnuPOCat".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmDash).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmDash
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOCirSetting".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirSetting).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirSetting
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' The circulation group key opens FrmPOCirMain only in the childless case described at
            ' the top of this handler.
            Case "mnuPOCir".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirMain).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirMain
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOCirEmail".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirEmail).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirEmail
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' Reachable from the tree only when the CirPartDeposit parameter kept this node during
            ' removeMenu.
            Case "mnuPOCirDeposit".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirDeposit).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirDeposit
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOCirReciept".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirManageInvoice).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirManageInvoice
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' Present in the tree only when CirPartDD is on and the circulation group survived.
            Case "mnuDDPolicy".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirDDPolicy).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirDDPolicy
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOCirSip2".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirSIP2).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirSIP2
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' Present unless system control "29" is off and CIRRDPPRIVFLAG is missing, and only
            ' while the circulation group survives.
            Case "mnuPOrd".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCirRD).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCirRD
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If



            Case "mnuSrlLocParameter".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlBinding).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlBinding
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuClaimtext".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlClaim).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlClaim
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuListHTag".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlHTag).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlHTag
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuListAtTag".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlAtTag).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlAtTag
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuSrlPattag".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlPtTag).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlPtTag
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuStatus".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOSrlChkStatus).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOSrlChkStatus
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            ' The acquisition group key is also subject to the child-count rule above. The whole
            ' group exists only with ACQADMINFLAG.
            Case "mnuPOAcq".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOAcqMain).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOAcqMain
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuPOAcqBudget".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmBudgetList).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmBudgetList
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuTransaction".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmBudgetTransaction).FirstOrDefault
                If openForm Is Nothing Then
                    ' The transaction form needs a budget year at construction, taken from the
                    ' budgets returned for status Budget_Status.เปิดใช้งาน.
                    Dim acq As New AcqPolicy
                    Dim year As String = ""
                    Dim dt As New DataTable
                    dt = acq.GetBudgetByStatus(Budget_Status.เปิดใช้งาน)
                    ' Uses the "year" column of the first returned row. With several matching
                    ' budgets, the row order from GetBudgetByStatus decides; with none, the form
                    ' gets an empty string.
                    If dt.Rows.Count > 0 Then
                        year = dt.Rows(0)("year").ToString
                    Else
                        year = ""
                    End If
                    Dim frm As New FrmBudgetTransaction(year)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    ' An open transaction window is selected as is. Its year is not recomputed,
                    ' even if the budget status changed since it was opened.
                    openForm.Select()
                End If
            ' The inventory group key opens FrmPOInventory only when the node has no children. The
            ' group exists only with INVADMIN.
            Case "mnuPOInv".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOInventory).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOInventory
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuInvSetting".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmInvSetting).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmInvSetting
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuItemClass".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOItemClass).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOItemClass
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuCollection".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOCollection).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOCollection
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOBib".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOBib).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOBib
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuBibIndex".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOBibIndex).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOBibIndex
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuZ39".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOZ39).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOZ39
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuItemStatus".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPOItemStatus).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPOItemStatus
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuSpineColor".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmColor).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmColor
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuSpineTemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmSpineTemplate).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmSpineTemplate
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuMergeTag".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmBibTagMerge).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmBibTagMerge
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuDCSetting".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmDCSetting).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmDCSetting
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuRDAAbbr".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmRDAAbbr).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmRDAAbbr
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuBibTemplate".ToLower
                ' Template lists are matched on form type and on getTemplateType, so each
                ' TemplateType gets its own window. Opening Hold while a Bibliography list is open
                ' creates a second FrmTemplateList rather than selecting the first.
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmTemplateList AndAlso CType(c, FrmTemplateList).getTemplateType = BelsaVik.TemplateType.Bibliography).FirstOrDefault
                If openForm Is Nothing Then

                    Dim frm As New FrmTemplateList(BelsaVik.TemplateType.Bibliography)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuHoldTemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmTemplateList AndAlso CType(c, FrmTemplateList).getTemplateType = BelsaVik.TemplateType.Hold).FirstOrDefault
                If openForm Is Nothing Then

                    Dim frm As New FrmTemplateList(BelsaVik.TemplateType.Hold)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuArticleTemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmTemplateList AndAlso CType(c, FrmTemplateList).getTemplateType = BelsaVik.TemplateType.Article).FirstOrDefault
                If openForm Is Nothing Then

                    Dim frm As New FrmTemplateList(BelsaVik.TemplateType.Article)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuAuthTemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmTemplateList AndAlso CType(c, FrmTemplateList).getTemplateType = BelsaVik.TemplateType.Auth).FirstOrDefault
                If openForm Is Nothing Then

                    Dim frm As New FrmTemplateList(BelsaVik.TemplateType.Auth)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuRDATemplate".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmTemplateList AndAlso CType(c, FrmTemplateList).getTemplateType = BelsaVik.TemplateType.RDA).FirstOrDefault
                If openForm Is Nothing Then

                    Dim frm As New FrmTemplateList(BelsaVik.TemplateType.RDA)
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If

            Case "mnuAuthTag".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is AuthFrmPolicy).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New AuthFrmPolicy
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuAuthLink".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is AuthFrmLinkTag).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New AuthFrmLinkTag
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuAuthLinkLang".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is AuthFrmLanguageLink).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New AuthFrmLanguageLink
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
            Case "mnuPOList".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmCreateList).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmCreateList
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()

                Else
                    openForm.Select()
                End If
            ' Last mapping. A leaf key not listed in any Case falls through the Select, and the
            ' click has no effect.
            Case "mnuPOPayment".ToLower
                Dim openForm = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmPaymentType).FirstOrDefault
                If openForm Is Nothing Then
                    Dim frm As New FrmPaymentType
                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    openForm.Select()
                End If
        End Select
    End Sub

End Class
