' Sets up the lost-item circulation form. Refresh checks the lost-item permission, rebuilds the
' patron panel and decides whether deposit payment applies. When a linked patron ID remains, it
' loads that patron's current checkouts, lost items and lost history. It then reloads the payment
' types with the change handler detached.
Imports BelsaVik.Member
Imports System.Drawing
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.Parameters
Imports CirMod = Circulation.CirculationModule
Imports BelsaVik.DialogReport

Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

#Region "Interface-->Circulation"
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property
    Private strSQL As String = ""
    Private colLost As collection
    Private IspayDeposite As Boolean = False

#End Region
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.colCheckoutCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        Me.collostcheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub

    Public Overrides Sub Refresh()

        If Not UserPrivilege.Permission("LOSTITEMPRIVFLAG") Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' BeginInvoke runs unloadMe only after Refresh returns, so the rest of the setup below
            ' still executes first.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.unloadMe))
        End If
        ' Disposing the previous patron control keeps repeated Refresh calls from stacking
        ' controls in the group box.
        If objUcPatron IsNot Nothing Then objUcPatron.Dispose()
        Me.gbxPatron.Controls.Clear()
        objUcPatron = New UscPatron
        Me.gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()

        ' Deposit payment is on only when PartDeposit is set and PayFineType is "1"; And also
        ' evaluates getParam when PartDeposit is False.
        If CirMod.PartDeposit And getParam("PayFineType") = "1" Then
            IspayDeposite = True
        Else
            IspayDeposite = False
        End If

        ' UCase makes the check case-insensitive, so "No" or "false" clears the link and focus
        ' goes to the patron code box.
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then
            CirMod.LinkPatronID = ""
        End If

        If CirMod.LinkPatronID <> "" Then
            Patronid = CirMod.LinkPatronID
            Dim status As Boolean

            status = PreparePatron(Patronid)

            ' The three loaders run only when PreparePatron reports success.
            If status Then
                Call CurrentCheckout()
                Call PatronLost()
                Call PatronLostHistory()
            End If
        Else
            txtPatroncode.Select()
        End If

        ' Removing before loading stops the handler running while items load, and the paired Add
        ' keeps a single subscription across repeated Refresh calls.
        RemoveHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged
        loadPaymenttype()
        AddHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged
    End Sub

    Private Sub cboPaymenttype_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        Select Case cboPaymenttype.SelectedValue.ToString
            ' Payment types "1" and "2" take no reference document, so the box is cleared and
            ' locked.
            Case "1", "2"
                txtrefdoc.Enabled = False
                txtrefdoc.Text = ""
            Case Else
                txtrefdoc.Enabled = True
        End Select
    End Sub

End Class
