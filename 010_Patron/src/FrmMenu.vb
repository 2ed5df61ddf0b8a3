Imports BelsaVik
''' <summary>
''' Patron module menu: a tree whose leaf nodes open maximised MDI children of PublicVar.MainForm,
''' at most one per form type.
''' </summary>
Public Class FrmMenu
    Implements ItfMenu
    Public ReadOnly Property getTreeMenu() As TreeView Implements ItfMenu.getTreeMenu
        Get
            ' Returns the live tree, so entries pruned in the constructor are already gone for the
            ' caller.
            Return tvPTMenu
        End Get
    End Property
    Public Sub CallShortcut(ByVal formName As String, ByVal args() As String) Implements ItfMenu.CallShortcut
        ' formName must be a name Type.GetType can resolve; types outside this assembly and
        ' mscorlib need an assembly-qualified name.
        Dim f As Type = Type.GetType(formName)
        Select Case True
            ' FrmPTSearch takes constructor arguments, so it is built directly; it opens only when
            ' args is non-empty, though the values themselves are not read.
            Case f Is GetType(FrmPTSearch)
                If args.Length = 0 Then Exit Sub
                ' Matches the exact type, so each form opens once; an open one is brought forward
                ' instead of a second one being created.
                Dim oForm As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where c.[GetType]() Is f).FirstOrDefault
                If oForm Is Nothing Then
                    Dim pForm As New FrmPTSearch(0, True)
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else
                    oForm.Select()
                End If
            Case Else
                Dim oForm As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where c.[GetType]() Is f).FirstOrDefault
                If oForm Is Nothing Then
                    ' Activator.CreateInstance needs a public parameterless constructor on the
                    ' form type.
                    Dim pForm As Form = Activator.CreateInstance(f)
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else
                    oForm.Select()
                End If

        End Select
    End Sub
    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements BelsaVik.ItfMenu.MenuClick
        ' Reuses the click handler with a synthetic left click; the handler never reads sender, so
        ' passing Nothing is fine.
        tvPTMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Any exception stops pruning where it occurs and is swallowed, so entries not yet removed
        ' stay in the menu.
        Try
            ' The flag is set only after initialPatronModule returns, so if it throws, the next
            ' menu built tries again.
            If Not IsinitialPatronModule Then
                initialPatronModule()
                IsinitialPatronModule = True
            End If

            ' Add any initialization after the InitializeComponent() call.
            ' to remove a menu even shortcut refer to having shortcut
            tvPTMenu.Nodes.RemoveByKey("mnuPTAddtest")

            ' remove menu by parameter value 
            Dim oCirPartDeposit As Boolean = Parameters.getParamBool("CirPartDeposit")

            If oCirPartDeposit = False Then
                ' RemoveByKey ignores keys that are absent and searches only top-level nodes, so
                ' removing mnuDeposit again below does no harm.
                tvPTMenu.Nodes.RemoveByKey("mnuDeposit")
            End If

            ' remove menu by sa 
            Try
                ' If reading PartMcard throws, the card and deposit entries are removed just as
                ' when it is False.
                If PartMcard = False Then
                    tvPTMenu.Nodes.RemoveByKey("mnuDeposit")
                    tvPTMenu.Nodes.RemoveByKey("mnuPTCard")
                    tvPTMenu.Nodes.RemoveByKey("mnuPTCardLot")
                    tvPTMenu.Nodes.RemoveByKey("mnuCard")
                End If
            Catch ex As Exception
                tvPTMenu.Nodes.RemoveByKey("mnuDeposit")
                tvPTMenu.Nodes.RemoveByKey("mnuPTCard")
                tvPTMenu.Nodes.RemoveByKey("mnuPTCardLot")
                tvPTMenu.Nodes.RemoveByKey("mnuCard")
            End Try

            ' remove menu by sa and parameter
            If Member.UserPrivilege.Permission("PATRONPRIVFLAG") = True Then Exit Sub
            ' The add, card, card-lot and mnuCard entries need at least one of the add, modify or
            ' delete rights.
            If Member.UserPrivilege.Permission("ADDPATRONPRIVFLAG") = False AndAlso Member.UserPrivilege.Permission("MODIFYPATRONPRIVFLAG") = False AndAlso Member.UserPrivilege.Permission("DELPATRONPRIVFLAG") = False Then
                tvPTMenu.Nodes.RemoveByKey("mnuPTAdd")
                tvPTMenu.Nodes.RemoveByKey("mnuPTCard")
                tvPTMenu.Nodes.RemoveByKey("mnuPTCardLot")
                tvPTMenu.Nodes.RemoveByKey("mnuCard")
            End If
            ' Recovery needs delete rights on its own, even when add or modify rights are present.
            If Member.UserPrivilege.Permission("DELPATRONPRIVFLAG") = False Then
                tvPTMenu.Nodes.RemoveByKey("mnuPTRecover")
            End If
            If Member.UserPrivilege.Permission("LOCKPIREPRIVFLAG") = False Then
                tvPTMenu.Nodes.RemoveByKey("mnuPTLock")
            End If
            If Not Member.UserPrivilege.Permission("CONTEXPIREPRIVFLAG") Then
                tvPTMenu.Nodes.RemoveByKey("mnuPTRenew")
            End If
            If Not Member.UserPrivilege.Permission("IMPPATRONPRIVFLAG") Then
                tvPTMenu.Nodes.RemoveByKey("mnuPTImport")
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub tvPTMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvPTMenu.NodeMouseClick
        ' Only leaf nodes open forms; clicks on nodes with children do nothing here.
        If e.Node.Nodes.Count > 0 Then Exit Sub
        Select Case e.Node.Name
            Case "mnuPTSearch" 'Patron Search
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmPTSearch
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTSearch(0, True)
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTAdd" 'Add Patron New
                ' Only a member form in Add mode counts, so member forms open in other modes do
                ' not block a new Add form.
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmPTMember AndAlso
                    CType(c, FrmPTMember).mode = OpenMode.Add
                ).FirstOrDefault
                ' if the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTMember(OpenMode.Add, "")
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTCard" 'preview card
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmCardPreview
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmCardPreview()
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTCardLot" 'manage card 
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmCardLot
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmCardLot()
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTLock" 'lock and unlock
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmPTLock
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTLock("")
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTRecover" 'patron recover
                Dim myForm As Form = (
                From c As Form In PublicVar.MainForm.MdiChildren
                Where TypeOf c Is FrmPTRecover
            ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTRecover()
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTRenew" 'patron renew
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmPTRenew
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTRenew
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuPTImport" ' import patron
                Dim myForm As Form = (
                    From c As Form In PublicVar.MainForm.MdiChildren
                    Where TypeOf c Is FrmPTImport
                ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTImport
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
            Case "mnuDeposit" 'patron refill
                Dim myForm As Form = (
                From c As Form In PublicVar.MainForm.MdiChildren
                Where TypeOf c Is FrmPTRefill
            ).FirstOrDefault
                ' If the child form is not found
                If myForm Is Nothing Then
                    Dim pForm As New FrmPTRefill("")
                    pForm.MdiParent = PublicVar.MainForm
                    pForm.WindowState = FormWindowState.Maximized
                    pForm.Show()
                Else ' If the child form found, do we need select to child form?
                    myForm.Select()
                End If
        End Select
    End Sub
End Class
