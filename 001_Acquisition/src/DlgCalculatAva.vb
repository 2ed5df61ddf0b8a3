''' <summary>
''' Shows a name and three amounts in a modal dialog, each amount formatted with two decimals and a
''' " Baht" suffix. The OK button closes it. The constructor only stores the raw strings. Numeric
''' conversion waits until Load.
''' </summary>
Public Class DlgCalculatAva
    Private _CurrentBalance As String
    Private _TotalAmount As String
    Private _ActualBalance As String
    Private _Name As String
    Public Sub New(ByVal Name As String, ByVal CurrentBalance As String, ByVal TotalAmount As String, ByVal ActualBalance As String)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _Name = Name
        _CurrentBalance = CurrentBalance
        _TotalAmount = TotalAmount
        _ActualBalance = ActualBalance
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub DlgCalculatAva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lName.Text = _Name
        ' CDec turns "1234.5" into 1234.5, which is shown as "1,234.50 Baht". Non-numeric text
        ' makes CDec throw when the dialog loads.
        Cbalance.Text = String.Format("{0} Baht", Format(CDec(_CurrentBalance), "#,##0.00"))
        Tamount.Text = String.Format("{0} Baht", Format(CDec(_TotalAmount), "#,##0.00"))
        Abalance.Text = String.Format("{0} Baht", Format(CDec(_ActualBalance), "#,##0.00"))
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult closes the modal dialog and makes ShowDialog return OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
