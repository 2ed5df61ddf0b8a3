' Modal picker that shows active agencies as a tree and returns the id of the agency the user
' double-clicks. The constructor builds the tree once: top-level agencies come from
' GetActiveAgenciese, and FillChild adds each node's children through recursive calls to GetChild.
' A double-click stores the node's Tag in selectedNode and sets DialogResult to OK. A flag set on
' MouseDown stops that same double-click from also expanding or collapsing the node.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Data.OleDb

Public Class FrmTrvSearchAgencies
    Inherits _inheritForm
    Private Const FormID As Integer = 13
    ''' <summary>
    ''' Agency id of the double-clicked node. It stays empty until a node is double-clicked.
    ''' </summary>
    Private sNode As String = ""

#Region " ==>> Property <<== "
    Public ReadOnly Property selectedNode() As String
        Get
            Return sNode
        End Get
    End Property
#End Region

    Dim isDoubleClick As Boolean = False

    Sub New()
        InitializeComponent()
        Load_tree()
    End Sub

    Sub Load_tree()
        ' These rows are used only to find the roots. Deeper levels are fetched again, one node at
        ' a time, in FillChild.
        Dim dt As DataTable = Agenciese.GetActiveAgenciese()

        If dt.Rows.Count = 0 Then
        ElseIf dt.Rows.Count > 0 Then
            TreeView1.Nodes.Clear()
            ' Rows with a null Parentid are dropped first, because CInt below cannot convert a
            ' null. Of the remaining rows, only those with Parentid 0 become roots.
            Dim drr As DataRow() = dt.Select("Parentid is not null")
            For Each dr As DataRow In drr
                If CInt(dr.Item("Parentid")) = 0 Then
                    Dim tn As New TreeNode
                    tn.Text = dr("NAMETHAI").ToString
                    Dim Tag As String = dr("AGENCIESID").ToString
                    tn.Tag = Tag
                    tn.Expand()
                    TreeView1.Nodes.Add(tn)
                    FillChild(tn, Tag)
                End If
            Next
        End If
    End Sub

    Function FillChild(ByVal parent As TreeNode, ByVal AgenciesID As String) As Integer
        Try
            Dim dt As DataTable = Agenciese.GetChild(AgenciesID)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim childNode As New TreeNode
                    childNode.Text = dr("NAMETHAI").ToString.Trim()
                    Dim Tag As String = dr("AGENCIESID").ToString
                    childNode.Tag = Tag
                    childNode.Collapse()
                    parent.Nodes.Add(childNode)
                    FillChild(childNode, Tag)
                Next
                Return 0
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        End Try
    End Function

#Region "==>TreeViewMethods<<=="
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Tag holds AGENCIESID as a string, set in Load_tree and FillChild.
        sNode = CStr(e.Node.Tag)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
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
        ' Clicks is 2 on the second press of a double-click. The flag stays set until the next
        ' MouseDown, and BeforeExpand and BeforeCollapse read it.
        isDoubleClick = e.Clicks > 1
    End Sub
#End Region
End Class
