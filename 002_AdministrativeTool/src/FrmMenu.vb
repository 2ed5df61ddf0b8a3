' Implements a tree-based navigation menu that opens tool windows as MDI children of
' PublicVar.MainForm. Leaf-node clicks go to treMenu_NodeMouseClick, which matches the lowercased
' node name and either selects an existing child window of the matching type or creates one,
' maximized. MenuClick, and the record branch of CallShortcut, reuse that handler by building a
' synthetic left-click event. Other shortcut targets are opened directly by type through
' Activator. The constructor prunes privileged nodes before any of these paths run, so a removed
' node can no longer be reached by name.
Imports BelsaVik

Public NotInheritable Class FrmMenu : Implements ItfMenu

#Region " Class Property/Variable/Constructor/Destructor "
    Private Const formID = 1

    ''' <summary>
    ''' Returns the live designer control rather than a copy, so nodes that callers change or pass
    ''' back to MenuClick belong to this menu's tree.
    ''' </summary>
    Public ReadOnly Property getTreeMenu As TreeView Implements ItfMenu.getTreeMenu
        Get
            Return Me.treMenu
        End Get
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Pruning happens here, once per form, before the tree is expanded; removed nodes stay
        ' gone for the form's lifetime, so later Find calls on their names come back empty.
        removeMenu()
        Me.treMenu.ExpandAll()
    End Sub
#End Region

#Region " Interface Method "
    ''' <summary>
    ''' formName is resolved with Type.GetType, so it must be a name that method can resolve, such
    ''' as a namespace-qualified type in this assembly.
    ''' </summary>
    Public Sub CallShortcut(ByVal formName As String, ByVal args() As String) Implements ItfMenu.CallShortcut
        Dim formType As Type = Type.GetType(formName)
        ' Select Case True tests each Case as a Boolean and takes the first one that is true.
        Select Case True
            Case formType Is GetType(FrmRecordHandle)
                ' args(0) must match a RecordType name; empty args or an unmatched name does
                ' nothing. For example, args = {"Holding"} finds nodeholdings, and the handler
                ' opens or selects the Holding record window.
                If args.Length = 0 Then Exit Sub
                Dim typeRecord As String = args(0)
                Select Case typeRecord
                    ' Find with searchAllChildren True searches the whole tree by node key. If the
                    ' node was pruned, FirstOrDefault yields Nothing and the handler exits on its
                    ' first check.
                    Case RecordType.Authority.ToString : treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("nodeauthority", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case RecordType.Bibliographic.ToString : treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("nodebib", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case RecordType.Holding.ToString : treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("nodeholdings", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Case RecordType.Journal_Index.ToString : treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("nodejournal", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
                End Select
            Case Else
                ' This comparison needs the exact runtime type, whereas the click handler's TypeOf
                ' checks also match derived forms.
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) c.GetType Is formType).FirstOrDefault
                If Frm Is Nothing Then
                    ' CreateInstance needs a public parameterless constructor. FrmRecordHandle is
                    ' routed above because it is constructed with a record type.
                    Dim newForm As Form = Activator.CreateInstance(formType)
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Simulates a left single click with zero coordinates, so the same leaf check and window
    ''' routing apply as for a real click.
    ''' </summary>
    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements ItfMenu.MenuClick
        treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub

#End Region


    ''' <summary>
    ''' The string indexer looks only among root nodes, so each of these keys must be a top-level
    ''' node that still exists when this runs. Without the POLICYPRIVFLAG permission, these seven
    ''' entries are hidden from the user.
    ''' </summary>
    Public Sub removeMenu()
        If Member.UserPrivilege.Permission("POLICYPRIVFLAG") = False Then
            Me.treMenu.Nodes("nodeServer").Remove()
            Me.treMenu.Nodes("nodeclient").Remove()
            Me.treMenu.Nodes("nodeEditList").Remove()
            Me.treMenu.Nodes("nodeUserLock").Remove()
            Me.treMenu.Nodes("nodeFileUpload").Remove()
            Me.treMenu.Nodes("nodeElecLink").Remove()
            Me.treMenu.Nodes("nodeExportMarc").Remove()
        End If
    End Sub

    Private Sub treMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treMenu.NodeMouseClick
        ' Nodes with children only group entries, so only leaves open windows. A Nothing node can
        ' arrive from the synthetic clicks in CallShortcut.
        If e.Node Is Nothing OrElse e.Node.Nodes.Count > 0 Then Exit Sub
        ' The name is lowercased, so designer keys such as "nodeServer" match the lowercase Case
        ' labels. Names that match no Case do nothing.
        Select Case e.Node.Name.ToLower
            Case "nodeserver"
                ' Each branch keeps at most one window of its kind: an existing child is brought
                ' to the front with Select, and otherwise a new one is created.
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmServer).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmServer
                    newForm.MdiParent = PublicVar.MainForm
                    ' The window state is set before Show, so the window appears maximized inside
                    ' the parent from the start.
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodeclient"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmClient).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmClient
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodebib"
                ' Record windows are matched by recordType as well as by form type, so each record
                ' type has its own window. With a Bibliographic window open, a Holding click still
                ' creates a second FrmRecordHandle.
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmRecordHandle AndAlso DirectCast(c, FrmRecordHandle).recordType = RecordType.Bibliographic).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmRecordHandle(RecordType.Bibliographic)
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodeholdings"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmRecordHandle AndAlso DirectCast(c, FrmRecordHandle).recordType = RecordType.Holding).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmRecordHandle(RecordType.Holding)
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodejournal"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmRecordHandle AndAlso DirectCast(c, FrmRecordHandle).recordType = RecordType.Journal_Index).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmRecordHandle(RecordType.Journal_Index)
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodeauthority"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmRecordHandle AndAlso DirectCast(c, FrmRecordHandle).recordType = RecordType.Authority).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmRecordHandle(RecordType.Authority)
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            ' nodeuser, nodezone and nodecirmonitor are not in removeMenu's list, so if present in
            ' the tree they remain available whatever POLICYPRIVFLAG says.
            Case "nodeuser"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmUser).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmUser
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
            Case "nodeuserlock"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmUserLock).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmUserLock
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodefileupload"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmFileUpload).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmFileUpload
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
            Case "nodeeleclink"
                ' The node key eleclink opens FrmMediaLink; the key and the form name differ, so
                ' searching by either one alone will not find the other.
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMediaLink).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmMediaLink
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
            Case "nodeexportmarc"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmExportMarc).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmExportMarc
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If

            Case "nodezone"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmZoneControl).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmZoneControl
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
            ' This is the last route; any new menu leaf needs its own Case here, or an entry
            ' reachable through CallShortcut's type-based path.
            Case "nodecirmonitor"
                Dim Frm = BelsaVik.PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmCirMonitor).FirstOrDefault
                If Frm Is Nothing Then
                    Dim newForm As New FrmCirMonitor
                    newForm.MdiParent = PublicVar.MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    Frm.Select()
                End If
        End Select


    End Sub


End Class
