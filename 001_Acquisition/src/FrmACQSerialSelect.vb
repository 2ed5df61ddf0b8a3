''' <summary>
''' Shows three tabs, each filled with a newly built user control docked to fill its page. The
''' constructor fills the first tab. Switching tabs clears the selected page, disposes the control
''' built for it before, and builds a new one, so each visit starts from a fresh control rather than
''' a kept one. Three fields hold the current control for each tab between switches. Any failure
''' while building is shown in an error box titled with the form's caption.
''' </summary>
Public Class FrmAcqSerialSelect

#Region "   Members Variables   "

#End Region


    ''' <summary>
    ''' Each field is Nothing until its tab is first built, then holds the control now placed on
    ''' that page.
    ''' </summary>
    Dim objMnMember As UserControl
    Dim objMnRegister As UserControl
    Dim objMnHistory As UserControl

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Try
            If Not objMnRegister Is Nothing Then
                Me.TabPage1.Controls.Clear()
                objMnRegister.Dispose()
            End If

            objMnRegister = New UcManageRegister
            Me.TabPage1.Controls.Add(objMnRegister)
            objMnRegister.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub



    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Index 0 maps to TabPage1, 1 to TabPage2 and 2 to TabPage3; any other index leaves every
        ' page as it is.
        Select Case TabControl1.SelectedIndex

            Case 0

                Try
                    If Not objMnRegister Is Nothing Then
                        ' The page is emptied before the old control is disposed, so the page
                        ' never holds a disposed child and the new control ends up as its only
                        ' one.
                        Me.TabPage1.Controls.Clear()
                        objMnRegister.Dispose()
                        objMnRegister = Nothing
                    End If

                    objMnRegister = New UcManageRegister
                    Me.TabPage1.Controls.Add(objMnRegister)
                    objMnRegister.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 1

                Try
                    ' On the first visit the field is still Nothing, so nothing is cleared or
                    ' disposed and a control is simply added.
                    If Not objMnMember Is Nothing Then
                        Me.TabPage2.Controls.Clear()
                        objMnMember.Dispose()
                    End If

                    objMnMember = New UcManageMember
                    Me.TabPage2.Controls.Add(objMnMember)
                    objMnMember.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 2

                Try
                    If Not objMnHistory Is Nothing Then
                        Me.TabPage3.Controls.Clear()
                        objMnHistory.Dispose()
                    End If

                    objMnHistory = New UcManageMemberHistory
                    Me.TabPage3.Controls.Add(objMnHistory)
                    objMnHistory.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select

    End Sub
End Class
