''' <summary>
''' Offers a choice between an existing form and a new form, and records which button was pressed in
''' SelectResult for the caller to read.
''' </summary>
Public Class DlgselectPt
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 18

    Private result As SelectPattern
    Public ReadOnly Property SelectResult() As SelectPattern
        Get
            Return result
        End Get

    End Property
    Sub New()
        MyBase.New()
        InitializeComponent()
        ' The dialog is shown modally here, so construction does not return until a button closes
        ' it.
        Me.ShowDialog()
    End Sub

    Private Sub cmdExist_Click(sender As Object, e As System.EventArgs) Handles cmdExist.Click
        result = SelectPattern.ExistForm
        Me.Close()
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As System.EventArgs) Handles cmdNew.Click
        result = SelectPattern.NewForm
        Me.Close()
    End Sub

    Private Sub SrlDlgSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
