''' <summary>
''' Fills two tab pages on demand: index 0 with a new UcEDBTrial and index 1 with a new
''' UcEDBTrialEstimate. Selecting a tab disposes and replaces that page's previous control and docks
''' the new one to fill the page, while the other page's control stays as it was. The constructor
''' fills page 0 itself. Errors are shown in a plain message box with only the exception text, with
''' no caption or icon.
''' </summary>
Public Class FrmEDBTrial
    Dim objtrial As UserControl
    Dim objEst As UserControl
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Try
            If Me.objtrial IsNot Nothing Then
                Me.TabPage1.Controls.Clear()
                Me.objtrial.Dispose()

            End If

            Me.objtrial = New UcEDBTrial
            Me.TabPage1.Controls.Add(Me.objtrial)
            Me.objtrial.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Try
                    If Me.objtrial IsNot Nothing Then
                        Me.TabPage1.Controls.Clear()
                        Me.objtrial.Dispose()

                    End If

                    Me.objtrial = New UcEDBTrial
                    Me.TabPage1.Controls.Add(Me.objtrial)
                    Me.objtrial.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try

            Case 1
                Try
                    ' On a first visit, while the field is still Nothing, disposal is skipped and
                    ' the control is only built.
                    If Me.objEst IsNot Nothing Then
                        Me.TabPage2.Controls.Clear()
                        Me.objEst.Dispose()

                    End If

                    Me.objEst = New UcEDBTrialEstimate
                    Me.TabPage2.Controls.Add(Me.objEst)
                    Me.objEst.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try


        End Select
    End Sub
End Class
