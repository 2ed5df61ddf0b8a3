' Hosts the acquisition screens in a main tab control that holds nested approval and
' purchase-order tab controls, placing each screen's user control on its tab page only when that
' tab is shown. At construction, objResource.QueryAcqItem is called with fixed arguments, and only
' its row count is used: any rows open the first tab with the waiting-order control, otherwise the
' approval tab opens with the create-approval control. Whenever a tab is selected, the control on
' its page is disposed and a new instance is added in its place. Selecting a top-level tab hands
' off to the nested tab's handler, so the sub-tab that is showing is rebuilt too. Each rebuild
' catches its own exceptions and shows them in a message box.
Imports System.ComponentModel
Imports BelsaVik
Public Class FrmWaitOrder
    Implements ItfAcquisition
    Dim APVFlag As String = "0"
    ''' <summary>
    ''' Each of these fields tracks the single control currently placed on one tab page, so that the
    ''' next visit to that page can dispose of it before adding a replacement.
    ''' </summary>
    Dim ucAPVResource As UserControl
    Dim ucAPVDoc As UserControl
    Dim ucPO As UserControl
    Dim ucPODoc As UserControl
    Dim ucResource As UserControl
    Dim ucHistory As UserControl
    Dim objPolicy As Policy = New Policy
    Dim objResource As Resource = New Resource

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        'ตรวจสอบว่ามีสถานะ รอจัดซื้อ ของสัญญาหรือไม่
        Dim dtWaitOrder As DataTable = New DataTable
        dtWaitOrder = objResource.QueryAcqItem("300", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999", "9999", False, "", acqSort.Defaultvalue) 'รอจัดซื้อ
        If dtWaitOrder.Rows.Count > 0 Then 'มีสถานะ รอจัดซื้อ
            Try
                If Me.ucResource IsNot Nothing Then
                    ' The page is cleared before Dispose so that it holds no old control when the
                    ' new one is added and docked.
                    TabPage1.Controls.Clear()
                    Me.ucResource.Dispose()
                End If

                Me.ucResource = New UcWaitOrderResource
                TabPage1.Controls.Add(Me.ucResource)
                ucResource.Dock = DockStyle.Fill

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The control is built above rather than by the handler, so the page has content
            ' whether or not this selection raises SelectedIndexChanged.
            tabSelect.SelectTab(0)
        Else
            'ไม่มีสถานะ รอจัดซื้อ
            Try
                If Me.ucAPVResource IsNot Nothing Then
                    TabPage4.Controls.Clear()
                    Me.ucAPVResource.Dispose()
                End If

                Me.ucAPVResource = New UcCreateAPVResource
                TabPage4.Controls.Add(Me.ucAPVResource)
                ucAPVResource.Dock = DockStyle.Fill

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' If this selection raises SelectedIndexChanged, control passes to tabApprove's
            ' handler, which rebuilds the page of whichever approval sub-tab is showing, and that
            ' may replace the control just created.
            tabSelect.SelectTab(1)
        End If


    End Sub

    'IMPORTANT : DO NOT MODIFY
    Private _parentPanel As Panel
    ''' <summary>
    ''' Returns the form instance itself, so a caller holding it through ItfAcquisition can show or
    ''' embed it.
    ''' </summary>
    Public ReadOnly Property getForm As Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel As Panel Implements ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property
    '================================

    Private Sub tabSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSelect.SelectedIndexChanged
        ' Indices outside 0 to 2 fall through with no action.
        Select Case tabSelect.SelectedIndex
            Case 0
                Try
                    If Me.ucResource IsNot Nothing Then
                        TabPage1.Controls.Clear()
                        Me.ucResource.Dispose()
                    End If

                    Me.ucResource = New UcWaitOrderResource
                    TabPage1.Controls.Add(Me.ucResource)
                    ucResource.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            ' The approval sub-tab that is showing is rebuilt here, through tabApprove's handler.
            Case 1
                tabApprove_SelectedIndexChanged(tabApprove, EventArgs.Empty)

            ' The purchase order sub-tab that is showing is rebuilt here, through tabPO's handler.
            Case 2
                tabPO_SelectedIndexChanged(tabPO, EventArgs.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' Maps sub-tab 0 to TabPage4, 1 to TabPage5 and 2 to TabPage8. tabSelect's handler also calls
    ''' this directly, and neither argument is read here.
    ''' </summary>
    Private Sub tabApprove_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabApprove.SelectedIndexChanged
        Select Case tabApprove.SelectedIndex
            Case 0
                Try
                    If Me.ucAPVResource IsNot Nothing Then
                        TabPage4.Controls.Clear()
                        Me.ucAPVResource.Dispose()
                    End If

                    Me.ucAPVResource = New UcCreateAPVResource
                    TabPage4.Controls.Add(Me.ucAPVResource)
                    ucAPVResource.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If Me.ucAPVDoc IsNot Nothing Then
                        TabPage5.Controls.Clear()
                        Me.ucAPVDoc.Dispose()
                    End If

                    Me.ucAPVDoc = New UcApproveDoc
                    TabPage5.Controls.Add(Me.ucAPVDoc)
                    ucAPVDoc.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                Try
                    If Me.ucHistory IsNot Nothing Then
                        TabPage8.Controls.Clear()
                        Me.ucHistory.Dispose()
                    End If

                    Me.ucHistory = New UcApproveDocHistory
                    TabPage8.Controls.Add(Me.ucHistory)
                    ucHistory.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Maps sub-tab 0 to TabPage6 and 1 to TabPage7, and any other index does nothing. tabSelect's
    ''' handler also calls this directly.
    ''' </summary>
    Private Sub tabPO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabPO.SelectedIndexChanged
        Select Case tabPO.SelectedIndex
            Case 0
                Try
                    If Me.ucPO IsNot Nothing Then
                        TabPage6.Controls.Clear()
                        Me.ucPO.Dispose()
                    End If

                    ' The old instance has already been disposed and removed from TabPage6, so at
                    ' most one purchase-order control is on the page at a time.
                    Me.ucPO = New UcPOCreateDoc
                    TabPage6.Controls.Add(Me.ucPO)
                    ucPO.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If Me.ucPODoc IsNot Nothing Then
                        TabPage7.Controls.Clear()
                        Me.ucPODoc.Dispose()
                    End If

                    Me.ucPODoc = New UcPODocForPrint
                    TabPage7.Controls.Add(Me.ucPODoc)
                    ucPODoc.Dock = DockStyle.Fill

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub

End Class
