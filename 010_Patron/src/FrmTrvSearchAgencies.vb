' Shows active agencies from lib_ptagencies as a tree in a pick dialog and returns the id of the
' double-clicked agency. The constructor calls Load_tree, which adds agencies whose parent id is 0
' as roots. FillChild then queries each node's children by parent id and recurses, so each agency
' costs one query. The mouse handlers share isDoubleClick so that a double-click picks a node
' without toggling it.
Imports BelsaVik
Imports BelsaVik.Database
Imports PatronCard
Imports Oracle.ManagedDataAccess.Client

Public Class FrmTrvSearchAgencies

#Region "Declarations"
    Private Const FormID As Integer = 13
    Private sNode As String = ""
    Private isDoubleClick As Boolean = False

#End Region
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it fills TreeView1, which that call creates.
        Load_tree()
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public Sub Load_tree()
        Dim conn As DbExecute = New DbExecute
        Dim dtrNodes As DataTable = conn.GetRows(getAgenciesInParentSQL(), New SQLParam() {})
        If conn.GetError = "" Then
            ' With no rows the tree is left as it was, not cleared.
            If dtrNodes.Rows.Count = 0 Then
                Exit Sub
            ElseIf dtrNodes.Rows.Count > 0 Then
                TreeView1.Nodes.Clear()
                ' Rows with a null parent are dropped before the cast below, and only parent id 0
                ' marks a root; deeper levels come from FillChild.
                Dim dtrParents As DataRow() = dtrNodes.Select("Parentid is not null")
                For Each dtr As DataRow In dtrParents
                    If CType(dtr("Parentid"), Integer) = 0 Then
                        Dim tnParent As New TreeNode
                        With tnParent
                            .Text = dtr("AGENCIESNAME").ToString()
                            Dim agenciesID As String = dtr("AGENCIESID").ToString()
                            .Tag = agenciesID
                            ' Roots are expanded so their first level shows, while FillChild
                            ' collapses the nodes it adds.
                            .Expand()
                            TreeView1.Nodes.Add(tnParent)
                            FillChild(tnParent, agenciesID)
                        End With
                    End If
                Next
                ' Reorders every level by node text, replacing the AgenciesID order from the
                ' query.
                TreeView1.Sort()
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, 0) + vbNewLine + conn.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Adds the active children of the given agency under parent and recurses into each one, so the
    ''' whole subtree is built at once. The result is 0 on every path, including the Catch path,
    ''' which reaches End Function without a Return.
    ''' </summary>
    Public Function FillChild(ByVal parent As TreeNode, ByVal AgenciesID As String) As Integer
        Try
            Dim param As SQLParam() = Nothing
            ' A non-empty id adds the parentid filter and fills param through ByRef.
            Dim sql As String = getAgenciesInParentSQL(AgenciesID, param)
            Dim conn As DbExecute = New DbExecute
            Dim table As DataTable = conn.GetRows(sql, param)
            If conn.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") + vbNewLine + conn.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return 0
            End If
            If table.Rows.Count > 0 Then
                For Each dtr As DataRow In table.Rows
                    Dim tnChild As New TreeNode
                    With tnChild
                        .Text = dtr("AGENCIESNAME").ToString().Trim()
                        Dim childAgenciesID As String = dtr("AGENCIESID").ToString()
                        .Tag = childAgenciesID
                        .Collapse()
                        parent.Nodes.Add(tnChild)
                        FillChild(tnChild, childAgenciesID)
                    End With
                Next
                Return 0
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' With no PARENTID it selects all active agencies and leaves param untouched; with culture en
    ''' and PARENTID 7 it reads nameeng and initialeng where parentid = :parentid, ordered by
    ''' AgenciesID.
    ''' </summary>
    Private Function getAgenciesInParentSQL(Optional ByVal PARENTID As String = "", Optional ByRef param As SQLParam() = Nothing) As String
        Dim sql As String = ""

        sql = "select agenciesid, parentid,"
        If LocalSettings.Default.SysCulture.ToString() = "en" Then
            sql += " nameeng as agenciesname,"
            sql += " initialeng as agenciesinitial "
        Else
            sql += " namethai as agenciesname,"
            sql += " initialthai as agenciesinitial "
        End If
        sql += " from lib_ptagencies where statusid =1 "
        If PARENTID <> "" Then
            sql += " and parentid = :parentid"
            param = {
                New SQLParam(":parentid", PARENTID, OracleDbType.Varchar2, 100)
            }
        End If
        sql += " order by AgenciesID"
        Return sql
    End Function

    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        sNode = CStr(e.Node.Tag)
        ' For a form shown with ShowDialog, setting DialogResult closes it with OK, and the caller
        ' then reads selectedNode.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        ' Cancels only user toggles during a double-click, so picking a node does not also open or
        ' close it.
        If isDoubleClick And e.Action = TreeViewAction.Expand Then
            e.Cancel = True
        End If

    End Sub

    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse

        If isDoubleClick And e.Action = TreeViewAction.Collapse Then
            e.Cancel = True
        End If

    End Sub

    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown

        isDoubleClick = e.Clicks > 1

    End Sub

    ''' <summary>
    ''' Empty until a node has been double-clicked.
    ''' </summary>
    Public ReadOnly Property selectedNode() As String
        Get
            Return sNode
        End Get
    End Property

End Class
