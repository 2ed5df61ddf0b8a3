' A small modal dialog that asks for the reason a quotation is being ended. OK closes it with
' DialogResult.OK only when the reason box has text. Cancel closes it with Retry. The caller then
' reads _Reason.
Imports BelsaVik.Common
Public Class FrmExpireQuotation
    Private formId As Integer = GlobalVar._FrmExpireQuotation
    Dim objClass As New AcqClass
#Region "Properties"

    Public Property _Reason() As String
        Set(ByVal value As String)

        End Set
        Get
            ' The box text goes through AcqClass.ReTextToInsert on every read, so read this only
            ' after the dialog returns OK.
            Return objClass.ReTextToInsert(txtreason.Text)
        End Get
    End Property
#End Region
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtreason.Select()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only the length is checked, so a reason of just spaces is accepted.
        If txtreason.TextLength = 0 Then
            MessageBox.Show("โปรดระบุเหตุผลในการสิ้นสุดการเสนอราคา", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry rather than Cancel, so callers must test for OK or Retry.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
