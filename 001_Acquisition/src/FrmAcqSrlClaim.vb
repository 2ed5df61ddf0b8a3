''' <summary>
''' Hosts a claim user control on the first tab and rebuilds it whenever that tab is selected, so
''' the page always shows a freshly constructed UcClaim. The constructor and the selection handler
''' run the same sequence on the shared objClaim field: clear the page, dispose the old control,
''' then add and dock a new one. Other tab indices do nothing.
''' </summary>
Public Class FrmAcqSrlClaim
    Dim objClaim As UserControl
    Dim objHis As UserControl
    Public Sub New()
        InitializeComponent()
        Try
            If objClaim IsNot Nothing Then
                TabPage1.Controls.Clear()
                objClaim.Dispose()
            End If
            objClaim = New UcClaim
            TabPage1.Controls.Add(objClaim)
            objClaim.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    If objClaim IsNot Nothing Then
                        TabPage1.Controls.Clear()
                        objClaim.Dispose()
                    End If
                    objClaim = New UcClaim
                    TabPage1.Controls.Add(objClaim)
                    objClaim.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

        End Select
    End Sub
End Class
