' Shows faculties and their programs as a two-level tree in a pick dialog and returns the key of
' the double-clicked node. Load_tree, run from the constructor, adds one root per row from
' Patron.PtMod.GetFacultySQL and calls FillChild for each root. FillChild adds that faculty's
' programs as leaves without recursing. The mouse handlers share isDoubleClick so that a
' double-click picks a node without toggling it.
Imports BelsaVik
Imports BelsaVik.Database
Imports PatronCard
Imports Oracle.ManagedDataAccess.Client

Public Class FrmTrvSearchFaculty

#Region "Declarations"
    Private Const FormID As Integer = 14
    ''' <summary>
    ''' Holds the program query that FillChild built most recently.
    ''' </summary>
    Private strSQL As String = ""
    Private sNode As String = ""
    Private isDoubleClick As Boolean = False

#End Region
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Load_tree()
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public Sub Load_tree()
        Try
            Dim conn As DbExecute = New DbExecute
            Dim dtrNodes As DataTable = conn.GetRows(Patron.PtMod.GetFacultySQL(), New SQLParam() {})
            If conn.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") + vbNewLine + conn.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Cleared only after the faculty query succeeds, so a failed load leaves earlier nodes
            ' in place.
            TreeView1.Nodes.Clear()
            For Each dtr As DataRow In dtrNodes.Rows()
                Dim tnParent As New TreeNode
                With tnParent
                    .Text = dtr("FACULTYNAME").ToString()
                    Dim facID As String = dtr("FACULTYID").ToString()
                    .Tag = facID
                    TreeView1.Nodes.Add(tnParent)
                    FillChild(tnParent, facID)
                End With
            Next
            ' Sorts every level by node text once all children are added.
            TreeView1.Sort()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The result is 0 on every path, including the Catch path, which falls through to End
    ''' Function.
    ''' </summary>
    Public Function FillChild(ByVal parent As TreeNode, ByVal FACID As String) As Integer
        Dim param As SQLParam() = Nothing
        Try
            ' getProgramInFacSQL fills param through ByRef for the faculty filter.
            strSQL = Patron.PtMod.getProgramInFacSQL(FACID, param)
            Dim conn As DbExecute = New DbExecute
            Dim table As DataTable = conn.GetRows(strSQL, param)
            If conn.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") + vbNewLine + conn.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return 0
            End If
            If table.Rows.Count > 0 Then
                For Each dtr As DataRow In table.Rows
                    Dim tnChild As New TreeNode
                    With tnChild
                        .Text = dtr("PROGRAMNAME").ToString().Trim()
                        ' Joins the faculty and program ids with one space, so faculty 05 and
                        ' program 12 give "05 12". Faculty nodes hold the bare faculty id, and
                        ' selectedNode returns whichever form was picked.
                        .Tag = FACID & " " & dtr("PROGRAMID").ToString()
                        .Collapse()
                        parent.Nodes.Add(tnChild)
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

    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        sNode = CStr(e.Node.Tag)
        ' Closes a modally shown form with OK after sNode is set.
        DialogResult = System.Windows.Forms.DialogResult.OK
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

        ' Clicks is above 1 on the second press of a double-click, and the flag keeps that value
        ' until the next MouseDown.
        isDoubleClick = e.Clicks > 1

    End Sub

    Public ReadOnly Property selectedNode() As String
        Get
            Return sNode
        End Get
    End Property

End Class
