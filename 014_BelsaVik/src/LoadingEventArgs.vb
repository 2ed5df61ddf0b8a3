''' <summary>
''' What Loading.Show hands its work: the arguments it was given, the progress window to report
''' on, Cancel (set when the user presses Cancel; the work checks it), and Result, which Show
''' returns when the work ends.
''' </summary>
Public Class LoadingEventArgs
    Inherits EventArgs

    Public Property Arguments As List(Of Object)
    Public Property Result As Object
    Public Property Window As Loading
    Public Property Cancel As Boolean

    Public Sub New(ByVal window As Loading, ByVal args() As Object)
        Me.Window = window
        Me.Arguments = New List(Of Object)(args)
    End Sub
End Class
