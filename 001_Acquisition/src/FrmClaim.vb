' Hosts two claim views, the claim resources and the claim history, each in its own tab page. Both
' views share the single ucResource field. The constructor fills the first tab, and every tab
' switch disposes the current view and builds a fresh one. Nothing entered in a view is kept
' across switches. The form implements ItfAcquisition, so a host can obtain the form itself and
' pass it a parent panel.
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik._inheritForm
Imports TreeGridView

Public Class FrmClaim
    Inherits _inheritForm
    Implements ItfAcquisition

    Dim formID As Integer = GlobalVar._FrmClaim

    Dim APVFlag As String = "0"
    Dim ucAPVResource As System.Windows.Forms.UserControl
    Dim ucAPVDoc As System.Windows.Forms.UserControl
    Dim ucPO As System.Windows.Forms.UserControl
    Dim ucPODoc As System.Windows.Forms.UserControl
    ''' <summary>
    ''' This holds whichever claim view is currently shown, either UcResourceClaim or
    ''' UcClaimHistory.
    ''' </summary>
    Dim ucResource As System.Windows.Forms.UserControl


    Dim objPolicy As New Policy
    Dim objResource As New Resource

    Public Sub New()
        InitializeComponent()

        Try
            If ucResource IsNot Nothing Then
                TabPage1.Controls.Clear()
                ucResource.Dispose()
            End If
            ucResource = New UcResourceClaim
            TabPage1.Controls.Add(ucResource)
            ucResource.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#Region "interface "

    ''' <summary>
    ''' The host sets this through ParentPanel.
    ''' </summary>
    Private _parentPanel As System.Windows.Forms.Panel
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            ' Returns the form itself, so the host can embed it or show it.
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property


#End Region

    Private Sub tabSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSelect.SelectedIndexChanged
        ' Only index 0 and index 1 are handled; selecting any other tab leaves the current view in
        ' place.
        Select Case tabSelect.SelectedIndex
            Case 0
                Try
                    If ucResource IsNot Nothing Then
                        TabPage1.Controls.Clear()
                        ' Disposing the previous view also removes it from whichever page held it,
                        ' so only one view exists at a time.
                        ucResource.Dispose()
                    End If
                    ucResource = New UcResourceClaim
                    TabPage1.Controls.Add(ucResource)
                    ' Docking after Add makes the view fill the tab page.
                    ucResource.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 1
                Try
                    If ucResource IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        ucResource.Dispose()
                    End If
                    ucResource = New UcClaimHistory
                    TabPage3.Controls.Add(ucResource)
                    ucResource.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
        End Select
    End Sub


End Class
