' Builds the circulation tree menu that the host reads through getTreeMenu, and prunes it once
' when the menu is constructed so that only entries allowed by the DD/RD partition flags and the
' user's privilege flags remain. Host calls to MenuClick first initialise the circulation module,
' using the shared Global.Circulation.isInitialCir flag so that step runs once, and then go
' through the same handler that mouse clicks on the tree use. Every open path first searches
' BelsaVik.PublicVar.MainForm.MdiChildren for an existing window. That global must therefore be
' set before any entry is used. CallShortcut does the same job for a form chosen by a type-name
' string instead of a tree node.
Imports BelsaVik.Member

''' <summary>
''' Circulation menu shown by the host through ItfMenu. Leaf entries open their window as an MDI
''' child of BelsaVik.PublicVar.MainForm, keeping one window per form type.
''' </summary>
Public Class FrmMenu
    Implements BelsaVik.ItfMenu

    ''' <summary>
    ''' InitializeComponent must run before removeMenu, because removeMenu deletes nodes by key from
    ''' tvCirMenu, which the designer code builds. Pruning happens only here, once per instance, so
    ''' a privilege change later does not restore or remove entries on an existing menu.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitialCirModule()
        removeMenu()
    End Sub
    ''' <summary>
    ''' Returns the live TreeView itself, so the host sees exactly the nodes left after removeMenu
    ''' and any later change to tvCirMenu.
    ''' </summary>
    Public ReadOnly Property getTreeMenu() As TreeView Implements BelsaVik.ItfMenu.getTreeMenu
        Get
            Return Me.tvCirMenu
        End Get
    End Property

    ''' <summary>
    ''' Type.GetType with a plain string resolves a type only from the calling assembly or the core
    ''' library unless the name is assembly-qualified, and it needs the namespace-qualified name. An
    ''' unresolved name gives Nothing; no MDI child then matches, and CreateInstance throws
    ''' ArgumentNullException.
    ''' </summary>
    Public Sub CallShortcut(formName As String, ByVal args As String()) Implements BelsaVik.ItfMenu.CallShortcut
        Dim cb = Type.GetType(formName)
        Dim bl As Boolean = True

        ' Is compares the exact runtime type, so an open instance of a derived form is not reused
        ' here. The TypeOf checks in tvCirMenu_NodeMouseClick do match derived types.
        Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (fm.GetType() Is cb)).FirstOrDefault
        If fChk Is Nothing Then
            ' Activator.CreateInstance(Type) needs a public parameterless constructor, otherwise
            ' it throws MissingMethodException. Its Object result is converted to Form on
            ' assignment, so a type that is not a Form fails with InvalidCastException before
            ' MdiParent is set.
            Dim fo As Form = Activator.CreateInstance(cb)
            fo.MdiParent = BelsaVik.PublicVar.MainForm
            fo.WindowState = FormWindowState.Maximized
            fo.Show()
        Else
            ' Select activates the existing child without changing its window state, so a window
            ' the user restored or minimised stays that way.
            fChk.Select()
        End If
    End Sub

    ''' <summary>
    ''' Host entry point for a node chosen outside the tree. The flag check makes the module
    ''' initialisation run at most once across all MenuClick calls, as long as the flag stays True.
    ''' </summary>
    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements BelsaVik.ItfMenu.MenuClick
        If Global.Circulation.isInitialCir = False Then
            Global.Circulation.InitialCirModule()
            Global.Circulation.isInitialCir = True
        End If

        ' Builds synthetic left-click arguments for the same handler mouse clicks use. The handler
        ' reads only e.Node, so the sender of Nothing, the click count of 1 and the (0,0) position
        ' have no effect. A parent node passed here opens nothing.
        Call tvCirMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>
    ''' Shown fires once per form instance. This call does not read or set isInitialCir, so it runs
    ''' in addition to the constructor's call and any MenuClick initialisation.
    ''' </summary>
    Private Sub FrmMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call InitialCirModule()
    End Sub
    ''' <summary>
    ''' Removes nodes by key according to partition flags and privilege flags. RemoveByKey on a key
    ''' that is already gone does nothing, so overlapping rules such as the two mnuRD removals are
    ''' harmless. Every And below evaluates all of its Permission calls, even after one operand has
    ''' already decided the result.
    ''' </summary>
    Private Sub removeMenu()
        ' Any exception ends the method silently through the empty Catch. Removals after the
        ' failing step then do not happen, and the menu keeps those entries.
        Try
            ' Partition flags remove the whole DD and RD branches whatever privileges the user
            ' holds.
            If Not PartDD Then tvCirMenu.Nodes.RemoveByKey("mnuDD")
            If Not PartRD Then tvCirMenu.Nodes.RemoveByKey("mnuRD")
            ' OPERATECIRPRIVFLAG skips every privilege rule below, so such a user keeps all
            ' entries except those already removed by the partition flags.
            If UserPrivilege.Permission("OPERATECIRPRIVFLAG") Then
                Exit Sub
            End If
            ' mnuCheckout goes only when CIRPRIVFLAG, BORPRIVFLAG and CHGDUEDATEPRIVFLAG are all
            ' missing. For example, a user holding only CHGDUEDATEPRIVFLAG keeps it. mnuCheckIN
            ' goes when both CIRPRIVFLAG and RETURNPRIVFLAG are missing.
            If Not UserPrivilege.Permission("CIRPRIVFLAG") Then
                ' not permition ยืม
                If Not UserPrivilege.Permission("BORPRIVFLAG") And Not UserPrivilege.Permission("CHGDUEDATEPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuCheckout")
                'at unable return
                If Not UserPrivilege.Permission("RETURNPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuCheckIN")
            End If

            ' mnuPay is removed only when all five pay-related flags are missing. Holding any one
            ' of reduce, except, other or cancel keeps the entry.
            If Not UserPrivilege.Permission("PAYPRIVFLAG") Then
                If Not UserPrivilege.Permission("PAYPRIVFLAG") And Not UserPrivilege.Permission("REDUCEFINEPRIVFLAG") And Not UserPrivilege.Permission("EXCEPTFINEPRIVFLAG") And Not UserPrivilege.Permission("OTHERPAYPRIVFLAG") And Not UserPrivilege.Permission("CANCELPAYPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuPay")
            End If

            ' mnuHoldmain survives if any of HOLPRIVFLAG, ADDHOLPRIVFLAG or MODIFYHOLDPRIVFLAG is
            ' granted.
            If (Not UserPrivilege.Permission("HOLPRIVFLAG")) Then
                If (Not UserPrivilege.Permission("ADDHOLPRIVFLAG") And Not UserPrivilege.Permission("MODIFYHOLDPRIVFLAG")) Then tvCirMenu.Nodes.RemoveByKey("mnuHoldmain")
            End If

            ' Each of these three entries depends on a single flag, with no alternative privilege
            ' that keeps it.
            If Not UserPrivilege.Permission("CIRBOOKDROPPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuBookDrop")
            If Not UserPrivilege.Permission("LOSTITEMPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuLost")
            If Not UserPrivilege.Permission("CIRFLAGINTRANSIT") Then tvCirMenu.Nodes.RemoveByKey("mnuManageTransit")

            ' The warning branch is removed whole only when all three flags are missing. Otherwise
            ' each child is kept by its own flag; a user with only PAYPRIVFLAG, for instance,
            ' keeps mnuWarning with just mnuCirWarnRFine under it.
            If (Not UserPrivilege.Permission("PAYPRIVFLAG")) And (Not UserPrivilege.Permission("BORPRIVFLAG")) And (Not UserPrivilege.Permission("LOSTITEMPRIVFLAG")) Then
                tvCirMenu.Nodes.RemoveByKey("mnuWarning")
            Else

                ' The key indexer returns Nothing if mnuWarning is not a top-level node, and the
                ' following .Nodes access then throws into the Catch, ending all later pruning.
                If Not UserPrivilege.Permission("BORPRIVFLAG") Then tvCirMenu.Nodes("mnuWarning").Nodes.RemoveByKey("mnuCirWarnOverdue")
                If Not UserPrivilege.Permission("PAYPRIVFLAG") Then tvCirMenu.Nodes("mnuWarning").Nodes.RemoveByKey("mnuCirWarnRFine")
                If Not UserPrivilege.Permission("LOSTITEMPRIVFLAG") Then tvCirMenu.Nodes("mnuWarning").Nodes.RemoveByKey("mnuCirWarnLostItem")
            End If
            ' Runs even when PartRD is True, so the RD branch also needs CIRRDPPRIVFLAG. This step
            ' is reached only if nothing above threw and the OPERATECIRPRIVFLAG exit was not
            ' taken.
            If Not UserPrivilege.Permission("CIRRDPPRIVFLAG") Then tvCirMenu.Nodes.RemoveByKey("mnuRD")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked node's Name. Each case searches the MDI children with TypeOf,
    ''' which also matches derived types. It reuses the first match and otherwise creates, parents,
    ''' maximises and shows a new instance.
    ''' </summary>
    Private Sub tvCirMenu_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvCirMenu.NodeMouseClick
        ' Only leaf nodes act, so clicking a branch just expands or collapses it. Because of this,
        ' the mnuWarning case further down is reached only when that node has no children at the
        ' moment of the click.
        If e.Node.Nodes.Count > 0 Then Exit Sub
        Dim menuName As String = e.Node.Name
        Select Case menuName
            Case "mnuDashBoard"
                ' The search uses whatever MDI children exist when the click happens, so a closed
                ' window is no longer found and the next click creates a new instance.
                Dim fDash = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmDash)).FirstOrDefault
                If fDash Is Nothing Then
                    Dim fo = New FrmDash()
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fDash.Select()
                End If
            ' mnuSearch and mnuSearchItem both map to FrmCirShowItem, so either entry brings
            ' forward the window the other opened.
            Case "mnuSearch"
                Dim fCirSearchItem = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirShowItem)).FirstOrDefault
                If fCirSearchItem Is Nothing Then
                    Dim fo = New FrmCirShowItem
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fCirSearchItem.Select()
                End If
            Case "mnuSearchItem"
                Dim fCirSearch = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirShowItem)).FirstOrDefault
                If fCirSearch Is Nothing Then
                    Dim fo = New FrmCirShowItem
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fCirSearch.Select()
                End If
            Case "mnuSearchHold"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirShowItemHold)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim f As FrmCirShowItemHold = New FrmCirShowItemHold
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    ' For an existing window, Refresh is called before Select. On a plain Form
                    ' that repaints the window; whether data is reloaded depends on the form type.
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuCheckout"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirCheckout)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fo As Form = New FrmCirCheckout
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' Shares its FrmCirCheckout instance with mnuCheckout. An open checkout window is
            ' reused whichever of the two entries opened it.
            Case "mnuNormalCheckout"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirCheckout)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fo As Form = New FrmCirCheckout
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuChkOutInhouse"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirInhouse)).FirstOrDefault
                If fChk Is Nothing Then
                    ' The True argument applies only when a new window is created. An already open
                    ' FrmCirInhouse is reused as it is, because the lookup checks only the type.
                    Dim fo As Form = New FrmCirInhouse(True)
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' No Refresh for an existing offline window, unlike most branches here; it is only
            ' activated.
            Case "mnuCirOffline"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirOffLine)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fcoff As New FrmCirOffLine
                    fcoff.MdiParent = BelsaVik.PublicVar.MainForm
                    fcoff.WindowState = FormWindowState.Maximized
                    fcoff.Show()
                Else
                    fChk.Select()
                End If
            Case "mnuBorOtherLib"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirBorOtherLib)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim ff = New FrmCirBorOtherLib
                    ff.MdiParent = BelsaVik.PublicVar.MainForm
                    ff.WindowState = FormWindowState.Maximized
                    ff.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' An existing import window is activated without Refresh.
            Case "mnuCirImport"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirOffLineImport)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fImp As New FrmCirOffLineImport
                    fImp.MdiParent = BelsaVik.PublicVar.MainForm
                    fImp.WindowState = FormWindowState.Maximized
                    fImp.Show()
                Else
                    fChk.Select()
                End If
            ' The return window is likewise only activated when it already exists.
            Case "mnuCheckIN"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirReturn)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fo = New FrmCirReturn
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Select()
                End If
            ' An existing FrmCirBookdrop is reused without Refresh, so its display is left as it
            ' was.
            Case "mnuBookDrop"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirBookdrop)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fo = New FrmCirBookdrop
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Select()
                End If
            ' FrmCirPatronPay is created with no arguments, so one pay window serves every
            ' pay-related privilege that kept mnuPay.
            Case "mnuPay"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirPatronPay)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fo = New FrmCirPatronPay
                    fo.MdiParent = BelsaVik.PublicVar.MainForm
                    fo.WindowState = FormWindowState.Maximized
                    fo.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' Opens FrmCirHold. The mnuSearchHold entry opens the separate type
            ' FrmCirShowItemHold, so the two entries keep separate windows.
            Case "mnuHold"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirHold)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim ffrmcirhold = New FrmCirHold
                    ffrmcirhold.MdiParent = BelsaVik.PublicVar.MainForm
                    ffrmcirhold.WindowState = FormWindowState.Maximized
                    ffrmcirhold.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' FrmCirJustreturn is also opened by mnuRDwaitonshelf with processType.NDD. The lookup
            ' ignores the argument, so whichever entry opens it first decides the instance the
            ' other entry brings forward.
            Case "mnuJustreturn"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirJustreturn)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim frmjuststReturn = New FrmCirJustreturn(FrmCirJustreturn.processType.Hold)
                    frmjuststReturn.MdiParent = BelsaVik.PublicVar.MainForm
                    frmjuststReturn.WindowState = FormWindowState.Maximized
                    frmjuststReturn.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' FrmCirLostItem is a different type from FrmCirWarningLost, so the lost-item entry
            ' and the lost-item warning entry keep separate windows.
            Case "mnuLost"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirLostItem)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim flost = New FrmCirLostItem
                    flost.MdiParent = BelsaVik.PublicVar.MainForm
                    flost.WindowState = FormWindowState.Maximized
                    flost.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' An existing search-request window is activated without Refresh.
            Case "mnuSearchRequest"

                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirSearchRequest)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim f As New FrmCirSearchRequest
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Select()
                End If
            ' The requested-waiting-transit and waiting-receive entries each keep their own
            ' window, matched by their own form types.
            Case "mnuReqWaitingTransit"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirRequestedWaitingtransit)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fcir As New FrmCirRequestedWaitingtransit
                    fcir.MdiParent = BelsaVik.PublicVar.MainForm
                    fcir.WindowState = FormWindowState.Maximized
                    fcir.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuWaitingReceive"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirWaitingReceive)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fcir As New FrmCirWaitingReceive
                    fcir.MdiParent = BelsaVik.PublicVar.MainForm
                    fcir.WindowState = FormWindowState.Maximized
                    fcir.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' The new-DD and DD-list entries open distinct form types, so both windows can be open
            ' at once.
            Case "mnuNewDD"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirDD)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim fddnewt As New FrmCirDD
                    fddnewt.MdiParent = BelsaVik.PublicVar.MainForm
                    fddnewt.WindowState = FormWindowState.Maximized
                    fddnewt.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuDDList"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirDDList)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim ffrmDDList As New FrmCirDDList
                    ffrmDDList.MdiParent = BelsaVik.PublicVar.MainForm
                    ffrmDDList.WindowState = FormWindowState.Maximized
                    ffrmDDList.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' mnuCirWarnOverdue and mnuWarning both map to FrmCirWarningOverdue, so the overdue
            ' warning window is shared between them.
            Case "mnuCirWarnOverdue"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirWarningOverdue)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim findue = New FrmCirWarningOverdue
                    findue.MdiParent = BelsaVik.PublicVar.MainForm
                    findue.WindowState = FormWindowState.Maximized
                    findue.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuWarning"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirWarningOverdue)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim findue = New FrmCirWarningOverdue
                    findue.MdiParent = BelsaVik.PublicVar.MainForm
                    findue.WindowState = FormWindowState.Maximized
                    findue.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' Lost-item and fine warnings each keep their own single window, separate from the
            ' overdue one.
            Case "mnuCirWarnLostItem"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirWarningLost)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim flost = New FrmCirWarningLost
                    flost.MdiParent = BelsaVik.PublicVar.MainForm
                    flost.WindowState = FormWindowState.Maximized
                    flost.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            Case "mnuCirWarnRFine"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirWarningRfine)).FirstOrDefault
                If fChk Is Nothing Then
                    Dim frd = New FrmCirWarningRfine
                    frd.MdiParent = BelsaVik.PublicVar.MainForm
                    frd.WindowState = FormWindowState.Maximized
                    frd.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' A new window is created with an empty string argument. An open FrmCirRDRequestInfo
            ' is reused whatever argument it was created with.
            Case "mnuNewRD"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirRDRequestInfo)).FirstOrDefault()
                If fChk Is Nothing Then
                    Dim f As New FrmCirRDRequestInfo("")
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' FrmCirRDProc is the only RD form here that is created without an argument.
            Case "mnuRDreqlist"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirRDProc)).FirstOrDefault()
                If fChk Is Nothing Then
                    Dim f As New FrmCirRDProc
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' As with mnuNewRD, the empty string is passed only on creation, and the lookup
            ' matches FrmCirRDTransit by type alone.
            Case "mnuRDwaittransitpoint"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirRDTransit)).FirstOrDefault()
                If fChk Is Nothing Then
                    Dim f As New FrmCirRDTransit("")
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' FrmCirRDReceive follows the same rule: the argument is used only on creation, and
            ' the lookup checks the type alone.
            Case "mnuRDwaitreceivepoint"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirRDReceive)).FirstOrDefault()
                If fChk Is Nothing Then
                    Dim f As New FrmCirRDReceive("")
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' If FrmCirJustreturn is already open from mnuJustreturn with processType.Hold, that window
            ' is brought forward instead of a new one with processType.NDD.
            Case "mnuRDwaitonshelf"
                Dim fChk = (From fm In BelsaVik.PublicVar.MainForm.MdiChildren Where (TypeOf (fm) Is FrmCirJustreturn)).FirstOrDefault()
                If fChk Is Nothing Then
                    Dim f As New FrmCirJustreturn(FrmCirJustreturn.processType.NDD)
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    fChk.Refresh()
                    fChk.Select()
                End If
            ' A leaf whose Name matches none of the cases opens nothing.
            Case Else
                Exit Sub
        End Select
    End Sub

End Class
