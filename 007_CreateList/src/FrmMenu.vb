' Builds the list module's tree menu, prunes its nodes by user permission when constructed, and
' opens the matching MDI child form when a leaf node is clicked. The constructor's flag picks the
' branch set: true keeps create-list and review-file, false keeps global update and rollback, each
' subject to privilege checks. MenuClick and CallShortcut let outside callers drive the same
' opening logic. Each path first looks for an existing child of the same type under
' PublicVar.MainForm and selects it instead of opening a second one.
Imports BelsaVik

Public NotInheritable Class FrmMenu
    Implements BelsaVik.ItfMenu
    ''' <summary>
    ''' Exposes the pruned tree so a host can render or walk the remaining menu nodes.
    ''' </summary>
    Public ReadOnly Property getTreeMenu As TreeView Implements BelsaVik.ItfMenu.getTreeMenu
        Get
            Return tvPOMenu
        End Get
    End Property
    Public Sub CallShortcut(ByVal formName As String, ByVal args() As String) Implements BelsaVik.ItfMenu.CallShortcut
        ' The name is resolved with Type.GetType, so it must be a name that method can find. The
        ' search below compares exact runtime types, so a subclass of the requested form does not
        ' count as a match.
        Dim frm As Type = Type.GetType(formName)
        Dim sameform As Boolean = True
        Dim result As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where c.[GetType]() Is frm).FirstOrDefault()
        If result Is Nothing Then
            Dim newForm As Form = Activator.CreateInstance(frm)
            newForm.MdiParent = PublicVar.MainForm
            newForm.WindowState = FormWindowState.Maximized
            newForm.Show()
        Else
            result.Select()
        End If
    End Sub

    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements BelsaVik.ItfMenu.MenuClick
        ' Simulates a single left click on the given node. Sender is Nothing because the handler
        ' reads only the node from the event args.
        tvPOMenu_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(treeNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub

    Public Sub New(ByVal createlist As Boolean)
        InitializeComponent()

        ' Administrators skip every pruning step below, so all four nodes stay visible.
        If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") Then Exit Sub

        If createlist Then
            If Not BelsaVik.Member.UserPrivilege.Permission("CRLCREATLISTPRIV") Then
                ' RemoveByKey searches only the top-level node collection, so these keys must name
                ' root nodes.
                tvPOMenu.Nodes.RemoveByKey("mnuCreateList")
            End If

            If Not BelsaVik.Member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") Then
                tvPOMenu.Nodes.RemoveByKey("mnuReviewFile")
            End If

            tvPOMenu.Nodes.RemoveByKey("mnuGlobalUpdate")
            tvPOMenu.Nodes.RemoveByKey("mnuRollback")
        Else
            ' And evaluates both checks, and the node is removed only when the user holds neither
            ' privilege. For example, a user with view rights but no update rights still sees the
            ' node.
            If Not BelsaVik.Member.UserPrivilege.Permission("CRLGLOBALVIEWPRIV") And Not BelsaVik.Member.UserPrivilege.Permission("CRLGLOBALUPDATEPRIV") Then
                tvPOMenu.Nodes.RemoveByKey("mnuGlobalUpdate")
            End If

            If Not BelsaVik.Member.UserPrivilege.Permission("CRLROLLBACKPRIV") And Not BelsaVik.Member.UserPrivilege.Permission("CRLROLLBACKVIEWPRIV") Then
                tvPOMenu.Nodes.RemoveByKey("mnuRollback")
            End If

            tvPOMenu.Nodes.RemoveByKey("mnuCreateList")
            tvPOMenu.Nodes.RemoveByKey("mnuReviewFile")
        End If
    End Sub

    Private Sub tvPOMenu_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvPOMenu.NodeMouseClick
        ' Nodes with children are branch headers. A nonzero count converts to True, so the click
        ' is ignored.
        If e.Node.Nodes.Count Then Exit Sub

        ' Both sides are lowercased, so node names match regardless of case.
        Select Case e.Node.Name.ToLower
            Case "mnuCreateList".ToLower
                ' Every case follows one pattern: bring forward an existing child of that form
                ' type, or else create one maximized under the main MDI window.
                Dim frmChild As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where TypeOf c Is FrmList).FirstOrDefault()
                If frmChild Is Nothing Then
                    Dim newChildForm As New FrmList
                    newChildForm.MdiParent = PublicVar.MainForm
                    newChildForm.WindowState = FormWindowState.Maximized
                    newChildForm.Show()
                Else
                    frmChild.Select()
                End If
            Case "mnuReviewFile".ToLower
                Dim frmChild As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where TypeOf c Is FrmListReviewFiles).FirstOrDefault()
                If frmChild Is Nothing Then
                    Dim newChildForm As New FrmListReviewFiles
                    newChildForm.MdiParent = PublicVar.MainForm
                    newChildForm.WindowState = FormWindowState.Maximized
                    newChildForm.Show()
                Else
                    frmChild.Select()
                End If
            Case "mnuGlobalUpdate".ToLower
                Dim frmChild As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where TypeOf c Is FrmGlobalUpdate).FirstOrDefault()
                If frmChild Is Nothing Then
                    Dim newChildForm As New FrmGlobalUpdate
                    newChildForm.MdiParent = PublicVar.MainForm
                    newChildForm.WindowState = FormWindowState.Maximized
                    newChildForm.Show()
                Else
                    frmChild.Select()
                End If

            Case "mnuRollback".ToLower
                Dim frmChild As Form = (From c As Form In PublicVar.MainForm.MdiChildren Where TypeOf c Is FrmRollback).FirstOrDefault()
                If frmChild Is Nothing Then
                    Dim newChildForm As New FrmRollback
                    newChildForm.MdiParent = PublicVar.MainForm
                    newChildForm.WindowState = FormWindowState.Maximized
                    newChildForm.Show()
                Else
                    frmChild.Select()
                End If
        End Select

    End Sub

End Class
