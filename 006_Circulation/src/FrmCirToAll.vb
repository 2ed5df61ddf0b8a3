''' <summary>
''' Four-choice confirmation dialog for a caller-supplied question; every button stores its choice
''' in userSelected and closes with DialogResult.OK, so callers read userSelected for the answer,
''' which stays No when the form closes without a button.
''' </summary>
Public Class FrmCirToAll
    Public userSelected As Integer = selectedState.No
    Enum selectedState As Integer
        YesToAll = 1
        NoToAll = 2
        Yes = 3
        No = 4
    End Enum

    Sub New(ByVal StrQuestion As String)
        InitializeComponent()
        lblQuestion.Text = StrQuestion
    End Sub

    Private Sub btnYesToAll_Click(sender As Object, e As EventArgs) Handles btnYesToAll.Click, btnNoToAll.Click, btnYes.Click, BtnNo.Click
        Dim mybtn As Button = sender
        Select Case mybtn.Name
            Case btnYesToAll.Name
                userSelected = selectedState.YesToAll
            Case btnNoToAll.Name
                userSelected = selectedState.NoToAll
            Case btnYes.Name
                userSelected = selectedState.Yes
            Case BtnNo.Name
                userSelected = selectedState.No
        End Select
        Me.DialogResult = DialogResult.OK

    End Sub
End Class
