' Hosts four tab pages, each filled on demand with one user control, and exposes itself to a host
' through BelsaVik.ItfAcquisition. The constructor fills the first tab. After that, selecting any
' of the four tabs disposes the control last built for that tab and builds a fresh one docked to
' fill the page. Each tab keeps its own field, so a page's control lives until that same tab is
' selected again. Errors while building a control are shown in a message box and not rethrown.
Imports NorvilorLib
Imports NorvilorLib.CLS_Common
Imports System.ComponentModel
Imports NorvilorLib.ClsManageCenter
Imports NorvilorLib.ClsSolr
Imports Acquisition.ConstantKey
Imports Acquisition.clsUtil
Imports System.Reflection.MethodBase

Public Class FrmEDBApvTrial
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Each of these four fields holds the control currently on one tab page, first to fourth, so
    ''' the next visit to that tab can dispose it before replacing it.
    ''' </summary>
    Dim objEDB As UserControl
    Dim objEDBTR As UserControl
    Dim objHis As UserControl
    Dim objVD As UserControl
    Dim _parentPanel As Panel
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' In the constructor the field is still Nothing, so this branch is skipped and only
            ' the tab handler's reload path uses it.
            If objEDB IsNot Nothing Then
                TabPage1.Controls.Clear()
                objEDB.Dispose()
            End If
            objEDB = New UcEDBSuggestion()
            TabPage1.Controls.Add(objEDB)
            objEDB.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the host this same form instance.
    ''' </summary>
    Public ReadOnly Property getForm As Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel As Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Indexes 0 to 3 map to TabPage1 to TabPage4, and any other index does nothing.
        ' Reselecting a tab replaces its control, so whatever state the old control held is gone.
        Select Case TabControl1.SelectedIndex
            Case 0
                Try
                    If objEDB IsNot Nothing Then
                        ' The page is cleared before disposing, so the page never holds a disposed
                        ' control.
                        TabPage1.Controls.Clear()
                        objEDB.Dispose()
                    End If
                    objEDB = New UcEDBSuggestion()
                    TabPage1.Controls.Add(objEDB)
                    ' Docking after the add makes the new control fill the whole page.
                    objEDB.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If objEDBTR IsNot Nothing Then
                        TabPage2.Controls.Clear()
                        objEDBTR.Dispose()
                    End If
                    objEDBTR = New UcEDBApvTrialDoc()
                    TabPage2.Controls.Add(objEDBTR)
                    objEDBTR.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                Try
                    If objHis IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        objHis.Dispose()
                    End If
                    objHis = New UcEDBApvTrialDocHistory()
                    TabPage3.Controls.Add(objHis)
                    objHis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 3
                Try
                    If objVD IsNot Nothing Then
                        TabPage4.Controls.Clear()
                        objVD.Dispose()
                    End If
                    objVD = New UcEDBVendorTrialDoc()
                    TabPage4.Controls.Add(objVD)
                    objVD.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select

    End Sub
End Class
