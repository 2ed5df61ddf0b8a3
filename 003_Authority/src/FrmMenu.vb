''' <summary>
''' Tree menu for the authority module, which the host calls through ItfMenu. The constructor builds
''' the designer tree, then removeMenu deletes four admin-only nodes for users without
''' AUTHADMINFLAG, then the tree is expanded. Leaf clicks, whether real or replayed by MenuClick,
''' open the matching MDI child under PublicVar.MainForm, maximized. Most entries reuse an open form
''' of the same type, but Create authority record always opens a new worksheet. Refresh relabels the
''' admin nodes from getDictionary according to SysCulture.
''' </summary>
Public NotInheritable Class FrmMenu
    Implements BelsaVik.ItfMenu

    ''' <summary>
    ''' Refilled by each Refresh call from getDictionary.
    ''' </summary>
    Dim dict As Dictionary(Of String, String)
    Dim Word_CreateAuth As String = "Create authority record"
    ''' <summary>
    ''' The Word_ fields start with these default captions, and Refresh overwrites four of them.
    ''' </summary>
    Dim Word_ManageCategory As String = "จัดการหมวดหมู่"
    Dim Word_SearchAuth As String = "สืบค้นระเบียนรายการหลักฐาน"
    Dim Word_IncompleteAuth As String = "รายการระเบียนที่ไม่สมบูรณ์"
    Dim Word_Tag As String = "จัดการเขตข้อมูล"
    Dim Word_LinkTag As String = "จัดการข้อมูลการเชื่อมโยงรายการหลักฐาน"

#Region "Interface"
    Public ReadOnly Property getTreeMenu() As System.Windows.Forms.TreeView Implements BelsaVik.ItfMenu.getTreeMenu
        Get
            Return treMenu
        End Get
    End Property

    ''' <summary>
    ''' Opens a form by type name, reusing an open MDI child of that type if one exists. The args
    ''' parameter is not read.
    ''' </summary>
    Public Sub CallShortcut(ByVal formName As String, ByVal args() As String) Implements BelsaVik.ItfMenu.CallShortcut
        ' Type.GetType resolves the name to a type, and Activator.CreateInstance below builds it
        ' with its parameterless constructor.
        Dim FormType As Type = Type.GetType(formName)
        Dim cancreate As Boolean = True

        Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                              Where c.GetType Is FormType).FirstOrDefault

        If frm Is Nothing Then
            Dim f As Form = Activator.CreateInstance(FormType)
            f.MdiParent = BelsaVik.PublicVar.MainForm
            f.WindowState = FormWindowState.Maximized
            f.Show()
        Else
            frm.Select()
        End If

    End Sub

    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements BelsaVik.ItfMenu.MenuClick
        ' Replays a left click on the node so the host drives the same dispatch as a mouse click.
        ' The handler never reads sender, so Nothing is passed.
        Call treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, MouseButtons.Left, 1, 0, 0))
    End Sub
#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because the nodes it removes are created there.
        removeMenu()
        ' Expands after pruning, so only the nodes this user may use are shown open.
        treMenu.ExpandAll()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub FrmMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Maximizes again once the form is first displayed.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub removeMenu()
        ' Users without the AUTHADMINFLAG permission lose all four of these nodes together.
        ' Refresh relies on that, checking only mnuCreateAuth.
        If Not (BelsaVik.Member.UserPrivilege.Permission("AUTHADMINFLAG")) Then
            treMenu.Nodes("mnuDashBoard").Remove()
            treMenu.Nodes("mnuCreateAuth").Remove()
            treMenu.Nodes("mnuSearchAuth").Remove()
            treMenu.Nodes("mnuCategory").Remove()
        End If

    End Sub

    Function getDictionary() As Dictionary(Of String, String)
        Dim dict As New Dictionary(Of String, String)
        ' Only the exact culture "en" gets English labels, and every other culture gets the Thai
        ' set.
        If BelsaVik.LocalSettings.Default.SysCulture = "en" Then
            ' A new dictionary is built on each call, so Add never meets a duplicate key.
            dict.Add("Word_CreateAuth", "Create authority record")
            dict.Add("Word_ManageCategory", "Manage category")
            dict.Add("Word_SearchAuth", "Search authority records")
            dict.Add("Word_IncompleteAuth", "Incomplete authority records")
            dict.Add("Word_Tag", "Manage Authority Tag")
            dict.Add("Word_LinkTag", "Manage authority link data")
        Else
            dict.Add("Word_CreateAuth", "สร้างระเบียนรายการหลักฐาน")
            dict.Add("Word_ManageCategory", "จัดการหมวดหมู่")
            dict.Add("Word_SearchAuth", "สืบค้นระเบียนรายการหลักฐาน")
            dict.Add("Word_IncompleteAuth", "รายการระเบียนที่ไม่สมบูรณ์")
            dict.Add("Word_Tag", "จัดการเขตข้อมุล")
            dict.Add("Word_LinkTag", "จัดการข้อมูลการเชื่อมโยงรายการหลักฐาน")
        End If

        Return dict

    End Function

    ''' <summary>
    ''' Looks nodes up by key and sets their Text. The four nodes exist only for administrators
    ''' because removeMenu deletes them for everyone else, so their Text is set only when present.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Only four of the six keys are read here, so the mnuTag and mnuLinkTag nodes keep the
        ' text they were given elsewhere.
        dict = getDictionary()
        Word_CreateAuth = dict("Word_CreateAuth")
        Word_ManageCategory = dict("Word_ManageCategory")
        Word_SearchAuth = dict("Word_SearchAuth")
        Word_IncompleteAuth = dict("Word_IncompleteAuth")
        If treMenu.Nodes.ContainsKey("mnuCreateAuth") Then
            treMenu.Nodes("mnuCreateAuth").Text = Word_CreateAuth
            treMenu.Nodes("mnuSearchAuth").Text = Word_SearchAuth
            treMenu.Nodes("mnuCategory").Text = Word_ManageCategory
            treMenu.Nodes("mnuDashBoard").Text = Word_IncompleteAuth
        End If

    End Sub

    Private Sub treMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treMenu.NodeMouseClick
        ' Nodes with children act only as groups, so clicking them opens nothing.
        If e.Node.Nodes.Count > 0 Then Exit Sub
        ' Names are compared lower-cased, so "mnucategory" still matches a node named mnuCategory.
        Select Case e.Node.Name.ToLower
            Case "mnuDashBoard".ToLower
                ' Looks for an already open dashboard among the MDI children and brings it forward
                ' instead of opening a second one.
                Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                                  Where TypeOf (c) Is FrmDash).FirstOrDefault
                If frm Is Nothing Then
                    Dim f As New FrmDash
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If

            Case "mnuCreateAuth".ToLower
                ' Not de-duplicated: each click opens another worksheet, created with the
                ' arguments "new", "a########" and False as given.
                Dim f As New FrmWorksheet("new", "a########", False)
                f.MdiParent = BelsaVik.PublicVar.MainForm
                f.WindowState = FormWindowState.Maximized
                f.Show()
            Case "mnucategory".ToLower
                ' Like the dashboard case, a single category form is kept and reselected on later
                ' clicks.
                Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                                  Where TypeOf (c) Is FrmCategory).FirstOrDefault
                If frm Is Nothing Then
                    Dim f As New FrmCategory
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If


            Case "mnuSearchAuth".ToLower
                ' One search form at a time, reselected if already open.
                Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                                  Where TypeOf (c) Is FrmSearch).FirstOrDefault
                If frm Is Nothing Then
                    Dim f As New FrmSearch
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If

            Case "mnuTag".ToLower
                ' The mnuTag node opens AuthFrmPolicy, reusing an open instance.
                Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                                  Where TypeOf (c) Is AuthFrmPolicy).FirstOrDefault
                If frm Is Nothing Then
                    Dim f As New AuthFrmPolicy
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If

            Case "mnuLinkTag".ToLower
                ' The mnuLinkTag node opens AuthFrmLinkTag, reusing an open instance. Unknown leaf
                ' names fall through the Select Case and do nothing.
                Dim frm As Form = (From c As Form In BelsaVik.PublicVar.MainForm.MdiChildren
                                  Where TypeOf (c) Is AuthFrmLinkTag).FirstOrDefault
                If frm Is Nothing Then
                    Dim f As New AuthFrmLinkTag
                    f.MdiParent = BelsaVik.PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If
        End Select
    End Sub

End Class
