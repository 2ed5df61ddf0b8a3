' Builds the cataloging navigation tree and turns its commands into windows inside MainForm. The
' constructor prunes nodes by offline mode and user permissions, then expands what is left. Mouse
' clicks, MenuClick and CallShortcut all lead into treMenu_NodeMouseClick or the same
' reuse-or-create logic. That logic looks among MainForm's MDI children for an open form of the
' target type and selects it. Otherwise it creates one, attaches it to MainForm, maximizes it and
' shows it. MainForm must be set before any of these entry points run.
Imports BelsaVik
Imports BelsaVik.PublicVar

Public NotInheritable Class FrmMenu
    Implements BelsaVik.ItfMenu
    Const formID As Integer = 1
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' These three nodes are always removed. Nodes(key) searches only the top-level collection,
        ' so each named node must sit at the root, or the lookup returns Nothing and Remove fails.
        treMenu.Nodes("nodeDashboard").Remove()
        treMenu.Nodes("nodeSpineLabel").Remove()
        treMenu.Nodes("nodeBarcode").Remove()
        ' The offline-entry command survives only while OfflineMode is set.
        If Not OfflineMode Then
            treMenu.Nodes("nodeNewOffline").Remove()
        End If
        ' Each privilege flag hides one command. For example, a user without CREATEBIBPRIVFLAG
        ' never sees nodeNewBib, so the tree cannot open a new-record editor for them.
        If Not Member.UserPrivilege.Permission("CREATEBIBPRIVFLAG") Then
            treMenu.Nodes("nodeNewBib").Remove()
        End If
        If Not Member.UserPrivilege.Permission("PRINTLABELPRIVFLAG") Then
            treMenu.Nodes("nodeCallno").Remove()
        End If
        If Not Member.UserPrivilege.Permission("CONNECTZPRIVFLAG") Then
            treMenu.Nodes("nodeZ39Client").Remove()
        End If
        ' Expansion happens after pruning, so every remaining command is visible without the user
        ' opening groups.
        treMenu.ExpandAll()
    End Sub
    ''' <summary>
    ''' Hands out the live TreeView rather than a copy, so callers that change it alter the menu
    ''' shown here.
    ''' </summary>
    Public ReadOnly Property getTreeMenu As TreeView Implements ItfMenu.getTreeMenu
        Get
            Return treMenu
        End Get
    End Property
    Public Sub CallShortcut(ByVal formName As String, ByVal args As String()) Implements ItfMenu.CallShortcut
        Dim frm As Form
        ' Type.GetType needs a namespace-qualified name for a type in this assembly. An unresolved
        ' name yields Nothing, which skips the FrmSearch branch and makes Activator.CreateInstance
        ' throw.
        Dim t As Type = Type.GetType(formName)
        ' FrmSearch goes through the nodeBrowse handler because it needs getForm called before it
        ' is shown, and the generic path below does not do that.
        If (t Is GetType(FrmSearch)) Then
            treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes("nodeBrowse"), MouseButtons.Left, 1, 0, 0))
        Else
            ' The match is on the exact type, not subclasses. An open child of that type is
            ' brought forward instead of a second one being created.
            frm = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) c.GetType() Is t)
            If frm Is Nothing Then
                ' CreateInstance requires t to have a public parameterless constructor.
                Dim f As Form = Activator.CreateInstance(t)
                f.MdiParent = MainForm
                f.WindowState = FormWindowState.Maximized
                f.Show()
            Else
                frm.Select()
            End If
        End If
    End Sub
    Public Sub MenuClick(ByVal treeNode As TreeNode) Implements ItfMenu.MenuClick
        ' Synthesizes a left click so a programmatic selection takes the same path as a real one.
        ' The sender is Nothing, which the handler never reads.
        treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, MouseButtons.Left, 1, 0, 0))
    End Sub
    Private Sub treMenu_NodeMouseClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treMenu.NodeMouseClick
        ' Nodes with children are groups, not commands, so clicking one only gets the tree's own
        ' expand behaviour.
        If e.Node.Nodes.Count > 0 Then
            Exit Sub
        End If
        Select Case e.Node.Name
            Case "nodeDashboard"
                Dim f As FrmDash = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmDash)
                If f Is Nothing Then
                    Dim frm As New FrmDash
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeBrowse"
                ' The search form is opened in menu mode with an empty term and no selection mode,
                ' the same setup CallShortcut reaches through this case.
                Dim f As FrmSearch = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmSearch)
                If f Is Nothing Then
                    Dim frm As New FrmSearch
                    frm.getForm(BelsaVik.SearchFrom.Menu, "", BelsaVik.SelectMode.None)
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeNewBib"
                ' Each click opens a fresh editor holding a new in-memory record, so several can
                ' be open at once, unlike the single-instance commands.
                Dim frm As New FrmMarcEditor(BelsaVik.RecordSource.MEMORY)
                frm.NewBib()
                frm.MdiParent = MainForm
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            Case "nodeZ39Client"
                Dim f As FrmZClient = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmZClient)
                If f Is Nothing Then
                    Dim frm As New FrmZClient()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodePreCatList"
                Dim f As FrmPreCatalog = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmPreCatalog)
                If f Is Nothing Then
                    Dim frm As New FrmPreCatalog()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeMergeBib"
                Dim f As FrmMergeBib = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmMergeBib)
                If f Is Nothing Then
                    Dim frm As New FrmMergeBib()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeSpineLabel"
            Case "nodeBarcode"
            Case "nodeCallno"
                ' This case is reached only when PRINTLABELPRIVFLAG kept nodeCallno in the tree,
                ' or when MenuClick is given such a node.
                Dim f As FrmPrintCallno = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmPrintCallno)
                If f Is Nothing Then
                    Dim frm As New FrmPrintCallno()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeFindUC"
                Dim f As FrmFindUC = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmFindUC)
                If f Is Nothing Then
                    Dim frm As New FrmFindUC()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeNewOffline"
                Dim f As FrmNewOffline = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmNewOffline)
                If f Is Nothing Then
                    Dim frm As New FrmNewOffline()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeImpOffline"
                Dim f As FrmImpOffline = MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmImpOffline)
                If f Is Nothing Then
                    ' The constructor flag is passed as False here and only when no instance is
                    ' already open.
                    Dim frm As New FrmImpOffline(False)
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    f.Select()
                End If
            Case "nodeItemGroup"
                ' Item groups open as a modal dialog that blocks MainForm until it is closed.
                ' Forms shown with ShowDialog are not disposed on close, so Using releases this
                ' one.
                Using f As New FrmItemGroup()
                    f.ShowDialog()
                End Using
        End Select
    End Sub
End Class
