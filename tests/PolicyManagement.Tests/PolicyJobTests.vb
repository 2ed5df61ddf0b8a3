Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The policy jobs (M01-M28), each opened from its node of the module menu as the shell's drop-down
''' does, against the stand-in database.
''' </summary>
Public Class PolicyJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As PolicyManagement.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New PolicyManagement.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>Clicks the leaf itself: a group with a form of its own holds a leaf of the same name.</summary>
    Private Function Open(name As String) As Form
        Dim node = All(menu.getTreeMenu.Nodes).First(Function(n) n.Name = name AndAlso n.Nodes.Count = 0)
        Session.Errors.Clear()
        menu.MenuClick(node)
        Application.DoEvents()
        If Session.Errors.Count > 0 Then Throw New InvalidOperationException(Session.Errors(0).ToString)
        Return PublicVar.MainForm.ActiveMdiChild
    End Function

    Private Iterator Function All(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each n As TreeNode In nodes
            Yield n
            For Each c In All(n.Nodes)
                Yield c
            Next
        Next
    End Function

    <Fact>
    Public Sub EveryMenuNodeOpensItsScreen()
        Dim failed As New List(Of String)
        For Each n In All(menu.getTreeMenu.Nodes).Where(Function(x) x.Nodes.Count = 0).ToList
            Try
                Dim f As Form = Nothing
                Session.Answering("OK", Sub() f = Open(n.Name))
                If f Is Nothing Then failed.Add(n.Name) Else f.Close()
            Catch ex As Exception
                failed.Add(n.Name & ": " & ex.Message)
            End Try
        Next
        Assert.Empty(failed)
    End Sub
End Class
