''' <summary>
''' Hosts five extension-related user controls, one per tab page of TabControl1, and replaces a
''' page's control with a new instance whenever its tab is selected, so each visit reloads that
''' page. The constructor, the selection handler and getForm share the fields that track each page's
''' current control. Every rebuild clears the page, disposes the tracked control, then adds and
''' docks a new one. getForm, reached through ItfFrmAcqSrlExtend, rebuilds the first page and then
''' returns this form.
''' </summary>
Public Class FrmAcqSrlExtend
    Implements BelsaVik.ItfFrmAcqSrlExtend
    Dim objExtend As UserControl
    Dim objWaitExtend As UserControl
    Dim objMnExtend As UserControl
    Dim objExtendHistory As UserControl
    Dim objCancelHistory As UserControl
    Public Sub New()
        InitializeComponent()
        Try
            ' Fields start as Nothing, so during construction this branch is skipped and only the
            ' add runs.
            If objExtend IsNot Nothing Then
                TabPage1.Controls.Clear()
                objExtend.Dispose()
            End If
            objExtend = New UcExtend
            TabPage1.Controls.Add(objExtend)
            objExtend.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    If objExtend IsNot Nothing Then
                        ' Clear removes every control on the page, not only the tracked one.
                        ' Dispose then releases the old control, because removing a control from
                        ' its parent does not dispose it.
                        TabPage1.Controls.Clear()
                        objExtend.Dispose()
                    End If
                    objExtend = New UcExtend
                    TabPage1.Controls.Add(objExtend)
                    objExtend.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try


            ' Selected index 1 fills TabPage3 and index 2 fills TabPage2, so the page names here
            ' do not follow the index order.
            Case 1
                Try
                    If objWaitExtend IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        objWaitExtend.Dispose()
                    End If
                    objWaitExtend = New UcWaitExtend
                    TabPage3.Controls.Add(objWaitExtend)
                    objWaitExtend.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                Try
                    If objMnExtend IsNot Nothing Then
                        TabPage2.Controls.Clear()
                        objMnExtend.Dispose()
                    End If
                    objMnExtend = New UcManageExtend
                    TabPage2.Controls.Add(objMnExtend)
                    objMnExtend.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 3
                Try
                    If objExtendHistory IsNot Nothing Then
                        TabPage4.Controls.Clear()
                        objExtendHistory.Dispose()
                    End If
                    objExtendHistory = New UcManageExtendHistory
                    TabPage4.Controls.Add(objExtendHistory)
                    objExtendHistory.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 4
                Try
                    If objCancelHistory IsNot Nothing Then
                        TabPage5.Controls.Clear()
                        objCancelHistory.Dispose()
                    End If
                    objCancelHistory = New UcCancelExtendHistory
                    TabPage5.Controls.Add(objCancelHistory)
                    objCancelHistory.Dock = DockStyle.Fill
                Catch ex As Exception
                    ' If a new control's constructor throws, the error is only shown, and the
                    ' field keeps referring to the already disposed control until the next
                    ' successful rebuild.
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub

    Public Function getForm() As Form Implements BelsaVik.ItfFrmAcqSrlExtend.getForm
        Try
            ' After construction objExtend is already set, so each call disposes the current
            ' first-page control and returns the form with a fresh one.
            If objExtend IsNot Nothing Then
                TabPage1.Controls.Clear()
                objExtend.Dispose()
            End If
            objExtend = New UcExtend
            TabPage1.Controls.Add(objExtend)
            objExtend.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Me
    End Function
End Class
