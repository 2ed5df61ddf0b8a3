''' <summary>
''' Shows budget summaries in four tabs, each hosting a user control that is built when its tab is
''' selected. The constructor loads the budget summary into TabPage1 so the first tab has content
''' before any selection change. On each SelectedIndexChanged the handler clears the matching page,
''' disposes the control previously held in its field, creates a new one and docks it to fill the
''' page. Returning to a tab therefore always shows a newly constructed control. Failures are shown
''' in a message box titled with the form's caption.
''' </summary>
Public Class FrmBudgetReport
    ''' <summary>
    ''' Each field keeps the last control placed on its tab so it can be disposed before being
    ''' replaced.
    ''' </summary>
    Private objUcBudget, objUcUseBudget, objUcTransfer, objUcBorrowing As UserControl
    Public Sub New()
        InitializeComponent()
        Try
            If Not objUcBudget Is Nothing Then
                Me.TabPage1.Controls.Clear()
                objUcBudget.Dispose()
            End If
            objUcBudget = New UcSummaryBudget
            Me.TabPage1.Controls.Add(objUcBudget)
            objUcBudget.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab indexes do not follow page names: index 1 uses TabPage4, 2 uses TabPage2 and 3 uses
        ' TabPage3.
        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    If Not objUcBudget Is Nothing Then
                        ' Clearing first takes the old control off the page, so the instance about
                        ' to be disposed is no longer shown.
                        Me.TabPage1.Controls.Clear()
                        objUcBudget.Dispose()
                    End If
                    objUcBudget = New UcSummaryBudget
                    Me.TabPage1.Controls.Add(objUcBudget)
                    objUcBudget.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 1
                Try
                    If Not objUcUseBudget Is Nothing Then
                        Me.TabPage4.Controls.Clear()
                        objUcUseBudget.Dispose()
                    End If
                    objUcUseBudget = New UcSummaryUseBudget
                    Me.TabPage4.Controls.Add(objUcUseBudget)
                    objUcUseBudget.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 2
                Try
                    If Not objUcTransfer Is Nothing Then
                        Me.TabPage2.Controls.Clear()
                        objUcTransfer.Dispose()
                    End If
                    objUcTransfer = New UcTransferBudget
                    Me.TabPage2.Controls.Add(objUcTransfer)
                    objUcTransfer.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 3
                Try
                    If Not objUcBorrowing Is Nothing Then
                        Me.TabPage3.Controls.Clear()
                        objUcBorrowing.Dispose()
                    End If
                    objUcBorrowing = New UcBorrowingBudget
                    Me.TabPage3.Controls.Add(objUcBorrowing)
                    objUcBorrowing.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select
    End Sub
End Class
