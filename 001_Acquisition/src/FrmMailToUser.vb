' Hosts three user controls in a tabbed form and rebuilds the one for a tab each time that tab is
' selected. The constructor fills the first page, and tab changes refill the page for the new
' index. Each rebuild clears the page, disposes the earlier instance and adds a new one docked to
' fill, so that tab's state starts over. Errors are shown in a message box instead of being thrown
' to the caller.
Imports BelsaVik

Public Class FrmMailToUser
    Implements ItfAcquisition

    Private _parentPanel As Panel
    Private formID As Integer = GlobalVar._FrmSelectAcq

    Private objUcResource As UserControl
    Private objUcBib As UserControl
    Private objUcHistory As UserControl

    ''' <summary>
    ''' Returns this same instance, so code holding only the interface can reach the form.
    ''' </summary>
    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

    Sub New()

        InitializeComponent()

        ' The first page is loaded here because the form opens on it without raising a tab change.
        Try


            If Not (objUcResource Is Nothing) Then
                TabPage1.Controls.Clear()
                objUcResource.Dispose()
            End If
            objUcResource = New UcResourceSearch()
            TabPage1.Controls.Add(objUcResource)
            objUcResource.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Index 1 fills TabPage3 and index 2 fills TabPage2, so page names do not follow tab
        ' order.
        Select Case TabControl1.SelectedIndex

            Case 0
                Try
                    ' Clearing the page first detaches the old control, which is then disposed
                    ' before its replacement is added.
                    If Not (objUcResource Is Nothing) Then
                        TabPage1.Controls.Clear()
                        objUcResource.Dispose()
                    End If
                    objUcResource = New UcResourceSearch()
                    TabPage1.Controls.Add(objUcResource)
                    objUcResource.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Case 1
                Try
                    If Not (objUcBib Is Nothing) Then
                        TabPage3.Controls.Clear()
                        objUcBib.Dispose()
                    End If
                    objUcBib = New UcBibSearch()
                    TabPage3.Controls.Add(objUcBib)
                    objUcBib.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Case 2

                Try
                    If Not (objUcHistory Is Nothing) Then
                        TabPage2.Controls.Clear()
                        objUcHistory.Dispose()
                    End If
                    ' A failure here leaves TabPage2 empty until the tab is selected again.
                    objUcHistory = New UcReportDocHistory()
                    TabPage2.Controls.Add(objUcHistory)
                    objUcHistory.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try

        End Select

    End Sub
End Class
