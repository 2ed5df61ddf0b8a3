''' <summary>
''' Offers four fixed codes or a number as choices and reports the pick to the owner. The
''' constructor reads the incoming string to preselect a radio button. Confirm raises Success with
''' that button's text, or with the number padded to three digits, and then disposes the control.
''' Cancel disposes it without raising anything.
''' </summary>
Public NotInheritable Class Usc006VmRunning
    Sub New(ByVal data As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        With Me
            Select Case data
                Case "nnn"
                    rdb1.Checked = True
                Case "---"
                    rdb2.Checked = True
                Case "|||"
                    rdb3.Checked = True
                Case "000"
                    rdb4.Checked = True
                ' Any string that matches none of the four codes selects the numeric option, and
                ' text that is not numeric falls back to 1.
                Case Else
                    rdb5.Checked = True
                    If IsNumeric(data) Then
                        nud01_03vm.Value = CInt(data)
                    Else
                        nud01_03vm.Value = 1
                    End If
            End Select
        End With
    End Sub

    Public Delegate Sub SuccessEventHandler(ByVal value As String)
    Public Event Success As SuccessEventHandler

    ''' <summary>rdb5_CheckedChanged</summary>
    Private Sub rdb5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdb5.CheckedChanged
        nud01_03vm.Enabled = rdb5.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Dim Check As Boolean = True
        ' Select Case True takes the first checked button in this order, so at most one Success is
        ' raised.
        Select Case Check
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                RaiseEvent Success(rdb3.Text)
            Case rdb4.Checked
                RaiseEvent Success(rdb4.Text)
            Case rdb5.Checked
                RaiseEvent Success(nud01_03vm.Value.ToString("000"))
        End Select

        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
