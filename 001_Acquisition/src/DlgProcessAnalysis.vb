''' <summary>
''' A progress dialog: the caller pushes a status message and the bar's maximum and value through
''' write-only properties, and both the stop button and closing the form set the result to Cancel
''' and raise stopProgress so the listener can stop its work. Set ProgressMaximum before
''' ProgressValue, because a ProgressBar rejects a value above its Maximum.
''' </summary>
Public Class DlgProcessAnalysis
    Public WriteOnly Property Message() As String
        Set(value As String)
            ' An empty message hides the label rather than showing a blank line.
            If value = "" Then
                Me.lblProgress.Visible = False
            Else
                Me.lblProgress.Visible = True
                Me.lblProgress.Text = value
            End If
        End Set
    End Property
    Public WriteOnly Property ProgressValue() As Integer
        Set(value As Integer)
            Me.progressStatus.Value = value
        End Set
    End Property
    Public WriteOnly Property ProgressMaximum() As Integer
        Set(value As Integer)
            Me.progressStatus.Maximum = value
            ' A maximum of 1 fills the bar at once.
            If value = 1 Then Me.progressStatus.Value = 1
        End Set
    End Property
    '#########################################################################################################################
#Region "ตรวจสอบการยกเลิกการทำงานของ thread"
    Public Event stopProgress As EventHandler(Of EventArgs)

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        RaiseEvent stopProgress(sender, e)
    End Sub

    ''' <summary>
    ''' This runs after a stop-button click as well, so stopProgress can be raised twice.
    ''' </summary>
    Private Sub DlgProcessAnalysis_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        RaiseEvent stopProgress(sender, e)
    End Sub
#End Region
End Class
