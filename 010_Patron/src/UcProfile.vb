' Displays a user's code, email and picture in a control, and reports button presses through the
' OperationClicked event. The constructor looks up the user from the code and fills in the fields.
' A picture is then loaded in the background: bgwMember downloads it with the picture credentials,
' and its completion handler swaps the placeholder for the result.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class UcProfile

    Public Enum OperationResult
        None
        Edit
        Logout
        Close
    End Enum
    ''' <summary>
    ''' Only Close is raised in the code shown here.
    ''' </summary>
    Public Event OperationClicked(ByVal oper As OperationResult)
    Public Sub New(ByVal usercode As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim userid As String = PTUser.getUserid(usercode)
        Dim m As PTUser = New PTUser(userid)

        txtID.Text = usercode

        If Not IsDBNull(m.Email) Then
            txtemail.Text = m.Email
        End If

        ' An empty picture path shows the default image without any download; otherwise the
        ' loading image stays until the worker completes.
        If m.Picpath <> "" Then
            ptbPic.Image = My.Resources.loading
            Dim path As String = PtMod.picPath & "/" & m.Picpath
            bgwMember.RunWorkerAsync(path)
        Else
            ptbPic.Image = My.Resources.User
        End If
    End Sub

    Private Sub bgwMember_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwMember.DoWork
        Dim param As String = e.Argument.ToString()
        Try
            Using wc As Net.WebClient = New Net.WebClient()
                wc.Credentials = New Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
                ' The whole file is read into memory and passed as the Result to the completion
                ' handler.
                Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream(wc.DownloadData(param))
                e.Result = ms
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub bgwMember_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwMember.RunWorkerCompleted
        If e.Result IsNot Nothing Then
            ptbPic.Image = Image.FromStream(e.Result)
        Else
            ptbPic.Image = My.Resources.no_image
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        RaiseEvent OperationClicked(OperationResult.Close)
    End Sub

End Class
