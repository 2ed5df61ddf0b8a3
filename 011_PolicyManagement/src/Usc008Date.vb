''' <summary>
''' Offers three fixed codes or a year as choices and reports the pick to the owner. The constructor
''' first sets the year box to the server's current year, then preselects a radio button from the
''' incoming string. Confirm raises Success with the chosen text or a four-character year and
''' disposes the control, while cancel only disposes it.
''' </summary>
Public Class Usc008Date

    Sub New(ByVal data As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        With Me
            nudDate.Value = CInt(BelsaVik.Dates.DateTime.GetServerDateTime("yyyy", True))
            Select Case data
                Case "####"
                    rdb1.Checked = True
                Case "||||"
                    rdb2.Checked = True
                Case "uuuu"
                    rdb3.Checked = True
                Case Else
                    rdb4.Checked = True
                    ' Text that is not numeric keeps the server year set above.
                    If IsNumeric(data) Then
                        nudDate.Value = CInt(data)
                    End If
            End Select
        End With
    End Sub

    Private Sub rdb4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdb4.CheckedChanged
        nudDate.Enabled = rdb4.Checked
    End Sub

    Public Delegate Sub SuccessEventHandler(ByVal value As String)
    Public Event Success As SuccessEventHandler

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Dim Check As Boolean = True
        Select Case Check
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                RaiseEvent Success(rdb3.Text)
            Case rdb4.Checked
                ' Appending "uuuu" and then keeping four characters pads short values and cuts
                ' long ones, so 123 becomes "123u" and 12345 becomes "1234".
                Dim txtreturn As String = Mid(nudDate.Value.ToString & "uuuu", 1, 4)
                RaiseEvent Success(txtreturn)
        End Select

        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
