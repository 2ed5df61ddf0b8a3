''' <summary>
''' Hosts four tab pages and fills each one on demand with a user control: index 0 gets a
''' UcEDBWaitOrder, 1 a UcEDBApvOrderDoc, 2 a UcEDBOrderDoc and 3 a UcEDBOrderDocHistory. Each
''' page's control is held in its own field. Selecting a tab disposes that page's previous control
''' and docks a newly built one, so a page keeps nothing from an earlier visit. The constructor
''' builds page 0's control itself. Any failure while building a control is shown in an error box
''' captioned with the form's title instead of being thrown further.
''' </summary>
Public Class FrmEDBOrder
    Dim objWait As UserControl
    Dim objApv As UserControl
    Dim objOrder As UserControl
    Dim objOrHis As UserControl

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Try
            ' Clear empties the whole page, not only the tracked control, and it runs before
            ' Dispose so the page never holds a disposed child.
            If Me.objWait IsNot Nothing Then
                Me.TabPage1.Controls.Clear()
                Me.objWait.Dispose()

            End If

            Me.objWait = New UcEDBWaitOrder
            Me.TabPage1.Controls.Add(Me.objWait)
            Me.objWait.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' An index outside 0 to 3 matches no case and changes nothing. Each case touches only its own
    ''' page, so moving from page 2 to page 1 rebuilds page 1 but leaves page 2's control in place
    ''' until page 2 is chosen again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Try
                    If Me.objWait IsNot Nothing Then
                        Me.TabPage1.Controls.Clear()
                        Me.objWait.Dispose()

                    End If

                    Me.objWait = New UcEDBWaitOrder
                    Me.TabPage1.Controls.Add(Me.objWait)
                    Me.objWait.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 1
                Try
                    If Me.objApv IsNot Nothing Then
                        Me.TabPage2.Controls.Clear()
                        Me.objApv.Dispose()

                    End If

                    Me.objApv = New UcEDBApvOrderDoc
                    Me.TabPage2.Controls.Add(Me.objApv)
                    Me.objApv.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 2
                Try
                    If Me.objOrder IsNot Nothing Then
                        Me.TabPage3.Controls.Clear()
                        Me.objOrder.Dispose()

                    End If

                    Me.objOrder = New UcEDBOrderDoc
                    Me.TabPage3.Controls.Add(Me.objOrder)
                    Me.objOrder.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 3
                Try
                    If Me.objOrHis IsNot Nothing Then
                        Me.TabPage4.Controls.Clear()
                        Me.objOrHis.Dispose()

                    End If

                    Me.objOrHis = New UcEDBOrderDocHistory
                    Me.TabPage4.Controls.Add(Me.objOrHis)
                    Me.objOrHis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select
    End Sub
End Class
