''' <summary>
''' A form that hosts cash acquisition views in tab pages and rebuilds the view for a page whenever
''' that page's tab is selected. Three SelectedIndexChanged handlers map tab indexes to pages. Each
''' one clears the page, disposes the view held in its field, then creates, adds and fill-docks a
''' new one. The resources view is built in the constructor instead. Some fields are shared between
''' handlers, so the last handler to run owns the live instance. Through ItfAcquisition, callers get
''' the form itself and can hand it a parent panel.
''' </summary>
Public Class FrmCash
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Each view field holds the one instance currently placed on its page, so the next rebuild can
    ''' find and dispose it.
    ''' </summary>
    Dim objCashResource As UserControl
    Dim objCashRequistion As UserControl
    Dim objCashBorrowing As UserControl
    Dim objCashRequistionhis As UserControl
    Dim objCashBorrowinghis As UserControl
    Dim objCashBorrowingClear As UserControl
    ''' <summary>
    ''' Holds the panel assigned through ItfAcquisition.ParentPanel.
    ''' </summary>
    Private _parentPanel As Panel
    ''' <summary>
    ''' Returns this same instance so the caller can show or embed the form itself.
    ''' </summary>
    Public ReadOnly Property getForm As Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    ''' <summary>
    ''' Write-only: callers can assign the host panel but cannot read it back through the interface.
    ''' </summary>
    Public WriteOnly Property ParentPanel As Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property
    ''' <summary>
    ''' The resources page is filled here rather than waiting for a tab change, so it has content
    ''' when the form first appears.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Try
            ' At construction the field is still Nothing, so this branch is skipped and the block
            ' only creates and adds the view.
            If objCashResource IsNot Nothing Then
                Me.TabPage1.Controls.Clear()
                objCashResource.Dispose()
            End If
            objCashResource = New Acquisition.UcCashResources
            Me.TabPage1.Controls.Add(objCashResource)
            objCashResource.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Every selection throws away the page's view and builds a new one, so any state held by the
    ''' old view is lost when its tab is chosen again.
    ''' </summary>
    Private Sub tabCash_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabCash.SelectedIndexChanged
        Select Case tabCash.SelectedIndex
            Case 0
                ' If building the new view throws, the error is shown and the page stays empty
                ' until the tab is selected again.
                Try
                    If objCashResource IsNot Nothing Then
                        ' Controls.Clear removes every control on the page, not just this view,
                        ' and detaches the old view before Dispose releases it.
                        Me.TabPage1.Controls.Clear()
                        objCashResource.Dispose()
                    End If
                    objCashResource = New Acquisition.UcCashResources
                    Me.TabPage1.Controls.Add(objCashResource)
                    objCashResource.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' This case and tabREQUISTION index 0 both rebuild objCashRequistion in TabPage4, so
            ' either handler disposes the instance the other created.
            Case 1
                Try
                    If objCashRequistion IsNot Nothing Then
                        Me.TabPage4.Controls.Clear()
                        objCashRequistion.Dispose()
                    End If
                    objCashRequistion = New Acquisition.UcRequistion
                    Me.TabPage4.Controls.Add(objCashRequistion)
                    objCashRequistion.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' This case and tabBorrowing index 0 both use objCashBorrowing and TabPage6, so either
            ' one replaces the other's instance.
            Case 2
                Try
                    If objCashBorrowing IsNot Nothing Then
                        Me.TabPage6.Controls.Clear()
                        objCashBorrowing.Dispose()
                    End If
                    objCashBorrowing = New Acquisition.UcBorrowing
                    Me.TabPage6.Controls.Add(objCashBorrowing)
                    objCashBorrowing.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 rebuilds the current requisition view and index 1 rebuilds the requisition history;
    ''' any other index does nothing.
    ''' </summary>
    Private Sub tabREQUISTION_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabREQUISTION.SelectedIndexChanged
        Select Case tabREQUISTION.SelectedIndex
            Case 0
                Try
                    If objCashRequistion IsNot Nothing Then
                        Me.TabPage4.Controls.Clear()
                        objCashRequistion.Dispose()
                    End If
                    objCashRequistion = New Acquisition.UcRequistion
                    Me.TabPage4.Controls.Add(objCashRequistion)
                    objCashRequistion.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 1
                Try
                    If objCashRequistionhis IsNot Nothing Then
                        Me.TabPage5.Controls.Clear()
                        objCashRequistionhis.Dispose()
                    End If
                    objCashRequistionhis = New Acquisition.UcRequistionHistory
                    Me.TabPage5.Controls.Add(objCashRequistionhis)
                    objCashRequistionhis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 rebuilds borrowing, 1 the clearing view and 2 the history. For example, going from 0
    ''' to 2 and back to 0 creates a new UcBorrowing, while the history view stays in TabPage8 until
    ''' index 2 is chosen again.
    ''' </summary>
    Private Sub tabBorrowing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabBorrowing.SelectedIndexChanged
        Select Case tabBorrowing.SelectedIndex
            Case 0
                Try
                    If objCashBorrowing IsNot Nothing Then
                        Me.TabPage6.Controls.Clear()
                        objCashBorrowing.Dispose()
                    End If
                    objCashBorrowing = New Acquisition.UcBorrowing
                    Me.TabPage6.Controls.Add(objCashBorrowing)
                    objCashBorrowing.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 1
                Try
                    If objCashBorrowingClear IsNot Nothing Then
                        Me.TabPage7.Controls.Clear()
                        objCashBorrowingClear.Dispose()
                    End If
                    objCashBorrowingClear = New Acquisition.UcBorrowingClear
                    Me.TabPage7.Controls.Add(objCashBorrowingClear)
                    objCashBorrowingClear.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' Only this case touches objCashBorrowinghis, so the borrowing history view is rebuilt
            ' solely from this tab control.
            Case 2
                Try
                    If objCashBorrowinghis IsNot Nothing Then
                        Me.TabPage8.Controls.Clear()
                        objCashBorrowinghis.Dispose()
                    End If
                    objCashBorrowinghis = New Acquisition.UcBorrowingHistory
                    Me.TabPage8.Controls.Add(objCashBorrowinghis)
                    objCashBorrowinghis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
    End Sub
End Class
