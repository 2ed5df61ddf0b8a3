''' <summary>
''' Hosts four tabbed views as user controls and exposes itself to a host through the ItfAcquisition
''' interface. The constructor fills the first tab with a fresh UcComplimentResource. Each later tab
''' switch disposes the control held for the chosen tab and builds a new one, so a view is rebuilt
''' every time its tab is selected rather than kept. Each of the four fields owns the control of one
''' tab page. Errors while building a view are shown in a message box instead of being raised.
''' </summary>
Public Class FrmCompliment
    Implements BelsaVik.ItfAcquisition

    ''' <summary>
    ''' Typed as UserControl so any view fits; each field holds the current control of one tab page
    ''' and is Nothing until that tab is first loaded.
    ''' </summary>
    Dim objComplimentResource As System.Windows.Forms.UserControl
    Dim objComplimentDocument As System.Windows.Forms.UserControl
    Dim objComplimentReceipt As System.Windows.Forms.UserControl
    Dim objComplimentHis As System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()

        ' Loads tab 0 here, since the selection handler only builds a view when the selected index
        ' changes.
        Try
            If Not objComplimentResource Is Nothing Then
                TabPage5.Controls.Clear()
                objComplimentResource.Dispose()
            End If
            objComplimentResource = New UcComplimentResource
            TabPage5.Controls.Add(objComplimentResource)
            objComplimentResource.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form itself so the host can show or embed it.
    ''' </summary>
    Public ReadOnly Property getForm() As Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Private _parentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Callers can only set this panel; the value is kept in _parentPanel.
    ''' </summary>
    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Indexes map to pages out of name order: 0 to TabPage5, 1 to TabPage1, 2 to TabPage3, 3
        ' to TabPage2; any other index does nothing.
        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    ' Clearing the page first detaches the old control before it is disposed.
                    If Not objComplimentResource Is Nothing Then
                        TabPage5.Controls.Clear()
                        objComplimentResource.Dispose()
                        ' Resetting to Nothing means that if building the new control throws, the
                        ' next switch skips disposing the old one a second time.
                        objComplimentResource = Nothing
                    End If
                    objComplimentResource = New UcComplimentResource
                    TabPage5.Controls.Add(objComplimentResource)
                    objComplimentResource.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If Not objComplimentDocument Is Nothing Then
                        TabPage1.Controls.Clear()
                        objComplimentDocument.Dispose()
                        objComplimentDocument = Nothing
                    End If
                    objComplimentDocument = New UcComplimentDocument
                    TabPage1.Controls.Add(objComplimentDocument)
                    objComplimentDocument.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                Try
                    If Not objComplimentReceipt Is Nothing Then
                        TabPage3.Controls.Clear()
                        objComplimentReceipt.Dispose()
                        objComplimentReceipt = Nothing
                    End If
                    objComplimentReceipt = New UcComplimentReceipt
                    TabPage3.Controls.Add(objComplimentReceipt)
                    objComplimentReceipt.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 3

                Try
                    If Not objComplimentHis Is Nothing Then
                        TabPage2.Controls.Clear()
                        objComplimentHis.Dispose()
                        objComplimentHis = Nothing
                    End If
                    objComplimentHis = New UcComplimentHistory
                    TabPage2.Controls.Add(objComplimentHis)
                    objComplimentHis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub
End Class
