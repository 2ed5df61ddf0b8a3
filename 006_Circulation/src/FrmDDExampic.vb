Public Class FrmDDExampic

    ''' <summary>
    ''' Shows the given bitmap in a box docked to fill the panel.
    ''' </summary>
    Public Sub New(img As Bitmap)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pbExmpic.Image = img


    End Sub
End Class
