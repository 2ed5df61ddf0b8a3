''' <summary>
''' Hosts two tab pages whose user controls are rebuilt on each selection, with the previous control
''' in that page's field disposed first. The constructor fills TabPage2 up front, selected index 0
''' rebuilds that same page, and index 1 rebuilds TabPage3.
''' </summary>
Public Class FrmEDBUse
    Dim objPC As UserControl
    Dim objEst As UserControl

    Sub New()
        InitializeComponent()
        Try
            ' objPC is still Nothing during construction, so nothing is disposed here.
            If objPC IsNot Nothing Then
                TabPage2.Controls.Clear()
                objPC.Dispose()
            End If

            objPC = New UcPickandChoose
            TabPage2.Controls.Add(objPC)
            objPC.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex

            Case 0
                Try
                    If objPC IsNot Nothing Then
                        TabPage2.Controls.Clear()
                        objPC.Dispose()
                    End If

                    objPC = New UcPickandChoose
                    TabPage2.Controls.Add(objPC)
                    objPC.Dock = DockStyle.Fill
                Catch ex As Exception
                    ' Failures show only the exception text, without a caption or icon, and leave
                    ' the page empty if it was already cleared.
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If objEst IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        objEst.Dispose()
                    End If

                    objEst = New UcEDBEstimate
                    TabPage3.Controls.Add(objEst)
                    objEst.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

        End Select

    End Sub
End Class
