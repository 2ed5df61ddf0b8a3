Imports System.Threading

''' <summary>
''' A progress window that runs a piece of work on a background thread while it is shown:
''' Loading.Show(AddressOf work, "text", args...) shows the window, calls work(window, e) with e
''' a LoadingEventArgs, closes the window when work returns and gives back e.Result. An exception
''' in the work is raised again by Show, in the caller's thread. The work reports through
''' e.Window.Message, Progress and ProgressStyle, and stops early when e.Cancel turns True.
''' </summary>
Public Class Loading
    Inherits Form

    Private lblMessage As Label
    Private pgbProgress As ProgressBar
    Private WithEvents btnCancel As Button
    Private work As EventHandler(Of LoadingEventArgs)
    Private args As LoadingEventArgs
    Private failure As Exception

    Private Sub New(ByVal work As EventHandler(Of LoadingEventArgs), ByVal text As String, ByVal arguments() As Object)
        Me.work = work
        Me.args = New LoadingEventArgs(Me, arguments)
        lblMessage = New Label With {.Text = text, .AutoSize = False, .Location = New Point(12, 12), .Size = New Size(376, 36)}
        pgbProgress = New ProgressBar With {.Location = New Point(12, 52), .Size = New Size(376, 20), .Style = ProgressBarStyle.Continuous}
        btnCancel = New Button With {.Text = "Cancel", .Location = New Point(313, 80), .Size = New Size(75, 24)}
        Controls.AddRange(New Control() {lblMessage, pgbProgress, btnCancel})
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(400, 112)
        Me.Text = text
    End Sub

    Public Overloads Shared Function Show(ByVal work As EventHandler(Of LoadingEventArgs), ByVal text As String, ByVal ParamArray args() As Object) As Object
        Using window As New Loading(work, text, args)
            window.ShowDialog()
            If window.failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(window.failure).Throw()
            Return window.args.Result
        End Using
    End Function

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Dim worker As New Thread(AddressOf Run)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Sub Run()
        Try
            work(Me, args)
        Catch ex As Exception
            failure = ex
        End Try
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        args.Cancel = True
        btnCancel.Enabled = False
    End Sub

    Public Property Message As String
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal value As String)
            OnUI(Sub() lblMessage.Text = value)
        End Set
    End Property

    ''' <summary>Percent done, 0 to 100; values outside are held at the ends.</summary>
    Public Property Progress As Integer
        Get
            Return pgbProgress.Value
        End Get
        Set(ByVal value As Integer)
            OnUI(Sub() pgbProgress.Value = Math.Max(0, Math.Min(100, value)))
        End Set
    End Property

    Public Property ProgressStyle As ProgressBarStyle
        Get
            Return pgbProgress.Style
        End Get
        Set(ByVal value As ProgressBarStyle)
            OnUI(Sub() pgbProgress.Style = value)
        End Set
    End Property

    Private Sub OnUI(ByVal action As MethodInvoker)
        If InvokeRequired Then BeginInvoke(action) Else action()
    End Sub
End Class
