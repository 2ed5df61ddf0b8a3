Imports BelsaVik
Imports System.ComponentModel

Public Class FrmDlgConfirm

    Private clickbutton As Boolean
    Private result As ResultConfirm

    Public ReadOnly Property ResultSelected As ResultConfirm
        Get
            Return result
        End Get
    End Property

    Public Sub New(ByVal topic As String)
        MyBase.New()
        InitializeComponent()
        message.Text = topic
    End Sub

    Private Sub Yes_Click(sender As System.Object, e As System.EventArgs) Handles Yes.Click
        result = ResultConfirm.Yes
        ' Set before Close so the Closing handler keeps this answer instead of replacing it with
        ' No.
        clickbutton = True
        Me.Close()
    End Sub

    Private Sub YestoAll_Click(sender As System.Object, e As System.EventArgs) Handles YestoAll.Click
        result = ResultConfirm.YesToAll
        clickbutton = True
        Me.Close()
    End Sub

    Private Sub No_Click(sender As System.Object, e As System.EventArgs) Handles No.Click
        result = ResultConfirm.No
        clickbutton = True
        Me.Close()
    End Sub

    Private Sub NotoAll_Click(sender As System.Object, e As System.EventArgs) Handles NotoAll.Click
        result = ResultConfirm.NoToAll
        clickbutton = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing by any route other than a button, such as the title bar or Alt+F4, records No; a
    ''' button's choice is kept untouched.
    ''' </summary>
    Private Sub CirFrmDiagConfirm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If Not clickbutton Then
            result = ResultConfirm.No
            e.Cancel = False
        End If
    End Sub

End Class
