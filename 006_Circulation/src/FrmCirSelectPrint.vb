' Offers a choice of print layout. Each button stores "a4" or "slip" and sets DialogResult to OK,
' which closes the form when it was opened with ShowDialog. The caller then reads selectprint.
' Alt+A and Alt+S press the same buttons.
Imports WALAI.BelsaVik

Public Class FrmCirSelectPrint
    Inherits BelsaVik._inheritForm

    Private printtype As String


    ''' <summary>
    ''' Returns Nothing if the form closes without either button being clicked.
    ''' </summary>
    Public ReadOnly Property selectprint() As String
        Get
            Return printtype
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "button handle events"

    Private Sub btnA4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA4.Click
        printtype = "a4"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnSlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlip.Click
        printtype = "slip"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region


    Private Sub frmCirSelectPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview sends keystrokes to the form's KeyDown even while a button has focus, which
        ' the Alt shortcuts need.
        Me.KeyPreview = True
    End Sub

    Private Sub frmCustomerDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Alt = True And e.KeyCode = Windows.Forms.Keys.A Then
            Me.btnA4.PerformClick()
        ElseIf e.Alt = True And e.KeyCode = Windows.Forms.Keys.S Then
            Me.btnSlip.PerformClick()
        End If

    End Sub
End Class
