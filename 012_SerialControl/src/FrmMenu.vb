' Builds the serials module's navigation tree and opens the MDI child window behind a chosen leaf.
' The constructor prunes top-level branches the current user lacks permission for. Mouse clicks,
' MenuClick and CallShortcut all end in treMenu_NodeMouseClick, which either focuses an open form
' of the node's type or creates one maximized under PublicVar.MainForm. CallShortcut sends the two
' search forms through that handler so they get the same getForm setup as a click, and opens any
' other form type directly by reflection.
Imports System.Windows.Forms
Imports BelsaVik

Public NotInheritable Class FrmMenu
    Implements ItfMenu
    Private Const formID As Integer = 2

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Member.UserPrivilege.Permission("SRLALLMARCHOLDFLAG") Then
            treMenu.Nodes("nodeCheckin").Remove()
        End If

        If Not Member.UserPrivilege.Permission("SRLJINDEXFLAG") Then
            treMenu.Nodes("nodeArticle").Remove()
        End If

        If Not Member.UserPrivilege.Permission("SRLACTBFLAG") Then
            treMenu.Nodes("nodeBinding").Remove()
        End If

        If Not Member.UserPrivilege.Permission("SRLACTCLAIMFLAG") Then
            treMenu.Nodes("nodeClaim").Remove()
        End If

        treMenu.ExpandAll()

    End Sub

    Public ReadOnly Property getTreeMenu() As System.Windows.Forms.TreeView Implements ItfMenu.getTreeMenu
        Get
            Return treMenu
        End Get
    End Property

    Public Sub CallShortcut(ByVal formName As String, ByVal args As String()) Implements ItfMenu.CallShortcut
        ' formName must be a name Type.GetType can resolve, which for a type in this assembly
        ' means its namespace-qualified name.
        Dim ft As Type = Type.GetType(formName)


        Select Case True
            Case ft Is GetType(FrmMainHoldingSearch)
                ' Find searches the whole tree. If the node was pruned for lack of permission,
                ' FirstOrDefault gives Nothing and the handler returns at once, so no form opens.
                treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("ChnodeNormalCk", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
            Case ft Is GetType(FrmMainJindxSearch)
                treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treMenu.Nodes.Find("nodeArticle", True).FirstOrDefault, Windows.Forms.MouseButtons.Left, 1, 0, 0))
            Case Else
                ' The match is on exact runtime type, so an open instance of a derived form does
                ' not count as already open.
                Dim ff As Form = PublicVar.MainForm.MdiChildren.Where(Function(c) c.GetType Is ft).FirstOrDefault

                If ff Is Nothing Then
                    ' Activator.CreateInstance needs a public parameterless constructor on the
                    ' form type.
                    ff = CType(Activator.CreateInstance(ft), Form)
                    ff.MdiParent = PublicVar.MainForm
                    ff.WindowState = FormWindowState.Maximized
                    ff.Show()
                Else
                    ff.Select()
                End If
        End Select

    End Sub
    Public Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode) Implements ItfMenu.MenuClick
        ' Wraps the node in a synthetic single left click with sender Nothing, so programmatic
        ' selection takes the same path as a real mouse click.
        treMenu_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(treeNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
    End Sub

    Private Sub treMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treMenu.NodeMouseClick
        Dim f As Form
        ' Only leaves open forms, so clicks on branch nodes that have children do nothing. A
        ' Nothing node arrives when a shortcut's target node was not found.
        If e.Node Is Nothing OrElse e.Node.Nodes.Count > 0 Then Exit Sub
        Dim nodeName As String = e.Node.Name
        Select Case nodeName
            Case "ChnodeNormalCk"
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMainHoldingSearch).FirstOrDefault
                Dim fw As FrmMainHoldingSearch
                If f Is Nothing Then
                    fw = New FrmMainHoldingSearch
                    ' getForm runs before Show so the search form starts in normal select mode, as
                    ' launched from the menu.
                    fw.getForm(SearchFrom.FromMenu, "", SelectMode.Normal)
                    fw.MdiParent = PublicVar.MainForm
                    fw.WindowState = FormWindowState.Maximized
                    fw.Show()
                Else
                    f.Select()
                End If
            Case "ChnodeQuickCk"
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMainCheckin).FirstOrDefault
                If f Is Nothing Then
                    Dim qIssn As String
                    ' InputBox returns an empty string on Cancel, which leaves qIssn empty and
                    ' skips the check-in below.
                    qIssn = InputBox("Please insert ISSN")
                    qIssn = qIssn.Replace("-", "")

                    ' For 13 characters, "977-1234-567-00-3" becomes "9771234567003" and
                    ' Substring(3, 7) gives "1234567". For 8 characters, "1234-5679" becomes
                    ' "1234567". Lengths other than 13, 10 or 8 pass through unchanged.
                    Select Case qIssn.Length
                        Case 13
                            qIssn = qIssn.Substring(3, 7)
                        Case 10
                            qIssn = qIssn.Substring(0, 9)
                        Case 8
                            qIssn = qIssn.Substring(0, 7)
                    End Select

                    If qIssn <> "" Then
                        Dim qc As New QuickCheckin(qIssn)
                        ' Only a DialogResult.No from QuickCheck opens FrmQuickcheckin, seeded
                        ' with the holding from qc.GetHold.
                        If qc.QuickCheck = DialogResult.No Then
                            Dim fc As New FrmQuickcheckin(qc.GetHold)
                            fc.MdiParent = PublicVar.MainForm
                            fc.WindowState = FormWindowState.Maximized
                            fc.Show()
                        End If
                    End If

                Else
                    ' Quick check-in is refused while a FrmMainCheckin form is open. The user sees
                    ' a warning and is sent to that form instead.
                    MessageBox.Show("ไม่อนุญาตให้ทำรายการ เนื่องจากอยู่ในหน้าจอการลงทะเบียนแบบปกติ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    f.Select()
                End If
            Case "nodeArticle"
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMainJindxSearch).FirstOrDefault
                Dim fw As FrmMainJindxSearch
                If f Is Nothing Then
                    fw = New FrmMainJindxSearch
                    fw.getForm(SearchFrom.FromMenu, "", SelectMode.Normal)
                    fw.MdiParent = PublicVar.MainForm
                    fw.WindowState = FormWindowState.Maximized
                    fw.Show()
                Else
                    f.Select()
                End If

            ' A Case with no statements does not fall through in Visual Basic, so a leaf named
            ' nodeBinding opens nothing. The binding list opens only from ChnodeBinding.
            Case "nodeBinding"
            Case "ChnodeBinding"
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMainBindlistNew).FirstOrDefault
                Dim fb As FrmMainBindlistNew
                If f Is Nothing Then
                    fb = New FrmMainBindlistNew
                    fb.MdiParent = PublicVar.MainForm
                    fb.WindowState = FormWindowState.Maximized
                    fb.Show()
                Else
                    f.Select()
                End If
            Case "ChnodeVendor"

                ' Same single-instance pattern as the other leaves: reuse an open vendor list, or
                ' create one maximized inside the main window.
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmBindVenderlist).FirstOrDefault
                Dim fb As FrmBindVenderlist
                If f Is Nothing Then
                    fb = New FrmBindVenderlist
                    fb.MdiParent = PublicVar.MainForm
                    fb.WindowState = FormWindowState.Maximized
                    fb.Show()
                Else
                    f.Select()
                End If

            Case "nodeClaim"
                f = PublicVar.MainForm.MdiChildren.Where(Function(c) TypeOf c Is FrmMainClaim).FirstOrDefault
                Dim fc As FrmMainClaim
                If f Is Nothing Then
                    fc = New FrmMainClaim
                    fc.MdiParent = PublicVar.MainForm
                    fc.WindowState = FormWindowState.Maximized
                    fc.Show()
                Else
                    f.Select()
                End If
        End Select
    End Sub

End Class
