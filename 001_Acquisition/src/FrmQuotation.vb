''' <summary>
''' Hosts the quotation screens as user controls on nested tab pages and implements ItfAcquisition,
''' so a host can get the form through getForm and hand it a panel through ParentPanel. TabControl1
''' has four pages: resource, response, price comparison and history. The comparison page has its
''' own inner TabControl2 with three more pages. Whenever a page is selected, the control on that
''' page is disposed and a new instance is created, added and docked to fill, so every visit starts
''' from a freshly built screen. Any exception raised while building a page is shown in a message
''' box and not passed on.
''' </summary>
Public Class FrmQuotation
    Implements BelsaVik.ItfAcquisition

#Region "PrivateVar"
    Private _parentPanel As System.Windows.Forms.Panel

    ''' <summary>
    ''' Each of these fields holds the control currently on one page. It stays Nothing until that
    ''' page is first built, and after that it is the instance to dispose before a replacement is
    ''' added.
    ''' </summary>
    Private objQuotation1 As System.Windows.Forms.UserControl
    Private objQuotation2 As System.Windows.Forms.UserControl
    Private objCompare1 As System.Windows.Forms.UserControl
    Private objCompare2 As System.Windows.Forms.UserControl
    Private objCompare3 As System.Windows.Forms.UserControl
    Private objHis As System.Windows.Forms.UserControl
    ' ''//variable
    Private formID As Integer = GlobalVar._FrmQuotation
#End Region

    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            ' Returns the form itself, so the host works with this object through the interface.
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' ''//เรียกตัวแรกเสมอ
        Try
            ' In the constructor this field is still Nothing, so the first page is built without
            ' clearing. Selecting page 0 later repeats the same rebuild.
            If Not objQuotation1 Is Nothing Then
                ' Clear removes every control on the page, not only the tracked one, before the
                ' old control is disposed.
                TabPage1.Controls.Clear()
                objQuotation1.Dispose()
            End If
            objQuotation1 = New UcQuotationResource
            TabPage1.Controls.Add(objQuotation1)
            ' Docking after Add makes the control fill the whole tab page.
            objQuotation1.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    ''//เลือกดักหน้า
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The indexes follow the tab order of TabControl1. An index outside 0 to 3 changes
        ' nothing.
        Select Case TabControl1.SelectedIndex
            Case 0
                ''//เสนอราคา
                Try
                    If Not objQuotation1 Is Nothing Then
                        TabPage1.Controls.Clear()
                        objQuotation1.Dispose()
                    End If
                    ' Every time the page is selected it gets a new control, so anything typed on
                    ' the old one is lost.
                    objQuotation1 = New UcQuotationResource
                    TabPage1.Controls.Add(objQuotation1)
                    objQuotation1.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                ''//รับใบเสนอราคา
                Try
                    If Not objQuotation2 Is Nothing Then
                        TabPage2.Controls.Clear()
                        objQuotation2.Dispose()
                    End If
                    ' The response page follows the same pattern on TabPage2, using its own field.
                    objQuotation2 = New UcQuotationResponse
                    TabPage2.Controls.Add(objQuotation2)
                    objQuotation2.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            ' The inner page TabControl2 is showing is rebuilt, through TabControl2's own handler.
            Case 2
                ''//ประมวลราคา
                TabControl2_SelectedIndexChanged(TabControl2, EventArgs.Empty)
            Case 3
                ''//ประวัติ
                Try
                    If Not objHis Is Nothing Then
                        TabPage7.Controls.Clear()
                        objHis.Dispose()
                    End If
                    ' The history page is rebuilt each visit, so it shows whatever the new control
                    ' loads when it is created.
                    objHis = New UcQuotationHistory
                    TabPage7.Controls.Add(objHis)
                    objHis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub

    ''//เลือกดักหน้าประมวลราคา
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' The indexes follow the tab order of TabControl2. This handler runs on its own tab
        ' changes and also when the outer comparison page is selected.
        Select Case TabControl2.SelectedIndex
            Case 0
                ''//ประกาศรับข้อเสนอ
                Try
                    ' Case 2 of TabControl1 comes here too, so either event replaces the same
                    ' control.
                    If Not objCompare1 Is Nothing Then
                        TabPage4.Controls.Clear()
                        objCompare1.Dispose()
                    End If
                    objCompare1 = New UcCompareResource
                    TabPage4.Controls.Add(objCompare1)
                    objCompare1.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                ''//ระบบประกาศ ประกาศรับข้อเสนอ
                Try
                    If Not objCompare2 Is Nothing Then
                        TabPage5.Controls.Clear()
                        objCompare2.Dispose()
                    End If
                    ' The second inner page uses TabPage5 and objCompare2, with the same
                    ' dispose-then-replace steps.
                    objCompare2 = New UcCompare
                    TabPage5.Controls.Add(objCompare2)
                    objCompare2.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                ''//ศูนย์จัดซื้อ
                Try
                    If Not objCompare3 Is Nothing Then
                        TabPage6.Controls.Clear()
                        objCompare3.Dispose()
                    End If
                    ' The third inner page holds a UcNOTCompareResource on TabPage6.
                    objCompare3 = New UcNOTCompareResource
                    TabPage6.Controls.Add(objCompare3)
                    objCompare3.Dock = DockStyle.Fill
                Catch ex As Exception
                    ' If building fails after the old control was disposed, the field still refers
                    ' to that disposed control until the next selection replaces it.
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub
End Class
