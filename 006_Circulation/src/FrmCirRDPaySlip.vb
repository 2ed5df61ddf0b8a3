''' <summary>
''' Shows the image passed to the constructor in pbimg on load, or a resource placeholder when that
''' image is Nothing.
''' </summary>
Public Class FrmCirRDPaySlip

    Dim imgurl As Image
    Public Sub New(ByVal imgurl As Image)
        InitializeComponent()
        Me.imgurl = imgurl
    End Sub

    Private Sub FrmCirRDPaySlip_Load(sender As Object, e As EventArgs) Handles Me.Load
        If IsNothing(imgurl) Then
            pbimg.Image = My.Resources.no_image
        Else
            pbimg.Image = imgurl
        End If
    End Sub


End Class
