''' <summary>
''' Hosts three user controls on the pages of a tab control and rebuilds each one from scratch
''' rather than keeping it alive. The constructor fills two pages up front: UcThanksResource on
''' TabPage5 and UcComplimentForTHKDocument on TabPage1. When the selected tab changes, the matching
''' control is disposed and replaced with a new instance. Through ItfAcquisition, the form exposes
''' itself and accepts a parent panel.
''' </summary>
Public Class FrmThanks
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    Dim objTHKResource As System.Windows.Forms.UserControl
    Dim objComplimentDocument As System.Windows.Forms.UserControl
    Dim objTHKDocument As System.Windows.Forms.UserControl
    Dim _parentPanel As Panel

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Try
            ' Clear empties the whole tab page, not just this control, before the old instance is
            ' disposed, so the page only ever holds the new control.
            If objTHKResource IsNot Nothing Then TabPage5.Controls.Clear() : objTHKResource.Dispose()

            objTHKResource = New UcThanksResource()
            TabPage5.Controls.Add(objTHKResource)
            objTHKResource.Dock = DockStyle.Fill
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        ' Unlike the block above, a failure here is not reported to the user, and TabPage1 may be
        ' left empty.
        Try
            If objComplimentDocument IsNot Nothing Then TabPage1.Controls.Clear() : objComplimentDocument.Dispose()

            objComplimentDocument = New UcComplimentForTHKDocument()
            TabPage1.Controls.Add(objComplimentDocument)
            objComplimentDocument.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns this same form instance, so interface callers host the live form rather than a copy.
    ''' </summary>
    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

    ''' <summary>
    ''' Tab selection index 0 rebuilds TabPage5, 1 rebuilds TabPage1 and 2 rebuilds TabPage3, so
    ''' revisiting a tab always shows a freshly constructed control. UcThanksDocument is created
    ''' only here, so its page stays empty until index 2 is first selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    If objTHKResource IsNot Nothing Then TabPage5.Controls.Clear() : objTHKResource.Dispose()

                    objTHKResource = New UcThanksResource()
                    TabPage5.Controls.Add(objTHKResource)
                    objTHKResource.Dock = DockStyle.Fill
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If objComplimentDocument IsNot Nothing Then TabPage1.Controls.Clear() : objComplimentDocument.Dispose()

                    objComplimentDocument = New UcComplimentForTHKDocument()
                    TabPage1.Controls.Add(objComplimentDocument)
                    objComplimentDocument.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 2
                Try
                    If objTHKDocument IsNot Nothing Then TabPage3.Controls.Clear() : objTHKDocument.Dispose()

                    objTHKDocument = New UcThanksDocument()
                    TabPage3.Controls.Add(objTHKDocument)
                    objTHKDocument.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select

    End Sub
End Class
