Partial Public Class FrmCirCheckout
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property
End Class
