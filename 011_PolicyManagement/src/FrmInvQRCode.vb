' Shows a QR code for the link passed to the constructor, lets the user resize it, and prints or
' saves it. The link is encoded once into the field original, and each resized image is a new
' bitmap scaled from that field, so original must stay undisposed while the form is open. Height
' always follows width, so the image stays square. The chosen width is saved to settings on
' closing and becomes the starting size the next time the form opens.
Imports System.IO
Imports QRCodeEncoderDecoderLibrary

Public NotInheritable Class FrmInvQRCode
    Private Const formID As Integer = 92
    Private strSQL As String = ""

    Private linkurl As String = ""
    Private original As Image = Nothing

    Public Sub New(url As String)

        ' This call is required by the designer.
        InitializeComponent()

        linkurl = url
        txtLink.Text = url

        original = genQRCode(url)
        ' The unscaled bitmap is used only when the saved size already equals its width. Otherwise
        ' it is scaled, and resizeQRCode returns Nothing if encoding failed.
        If original IsNot Nothing AndAlso My.Settings.QRSize = original.Width Then
            ptbQRCode.Image = original
        Else
            ptbQRCode.Image = resizeQRCode(My.Settings.QRSize, My.Settings.QRSize)
        End If
        
        ' When the value differs, this raises ValueChanged, which fills the height box and
        ' rebuilds the picture at this width.
        If ptbQRCode.Image IsNot Nothing Then nudWidth.Value = ptbQRCode.Image.Width

    End Sub

    Private Function genQRCode(url As String) As Image
        Try
            Dim qrcode As New QREncoder()
            qrcode.Encode(ErrorCorrection.M, url)
            Dim bmp As Bitmap = QRCodeToBitmap.CreateBitmap(qrcode, 4, 8)
            Return bmp
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbNewLine + ex.Message _
                             , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try
    End Function

    Private Function resizeQRCode(width As Integer, height As Integer) As Image
        If original Is Nothing Then Return Nothing

        Dim destRect As New Rectangle(0, 0, width, height)
        Dim destImage As New Bitmap(width, height)

        destImage.SetResolution(original.HorizontalResolution, original.VerticalResolution)

        Using grHandle As Graphics = Graphics.FromImage(destImage)
            ' SourceCopy replaces destination pixels instead of blending with them. The TileFlipXY
            ' wrap mode below mirrors edge pixels, so bicubic sampling does not fade the borders.
            grHandle.CompositingMode = System.Drawing.Drawing2D.CompositingMode.SourceCopy
            grHandle.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
            grHandle.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            grHandle.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            grHandle.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality

            Using wrapMode As New System.Drawing.Imaging.ImageAttributes()
                wrapMode.SetWrapMode(System.Drawing.Drawing2D.WrapMode.TileFlipXY)
                grHandle.DrawImage(original, destRect, 0, 0, original.Width, original.Height, GraphicsUnit.Pixel, wrapMode)
            End Using
        End Using

        Return destImage
    End Function

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        dlgPrint.Document = printDoc

        If dlgPrint.ShowDialog() = Windows.Forms.DialogResult.OK Then printDoc.Print()
    End Sub

    Private Sub printDoc_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles printDoc.PrintPage
        Dim img As Image = ptbQRCode.Image
        ' Draws the image at its own size, two units in from the page's top-left corner.
        e.Graphics.DrawImage(img, 2, 2)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        If dlgSave.ShowDialog() = DialogResult.OK Then
            'ไม่ต้อง try..catch
            Dim img As Image = ptbQRCode.Image
            Dim fsSave As FileStream = dlgSave.OpenFile()
            Try

            ' FilterIndex counts from 1 and must match the order of the dialog's Filter entries:
            ' JPEG, BMP, GIF, PNG. Any other index writes nothing, but the file has already been
            ' opened.
            Select Case dlgSave.FilterIndex
                Case 1
                    img.Save(fsSave, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case 2
                    img.Save(fsSave, System.Drawing.Imaging.ImageFormat.Bmp)
                Case 3
                    img.Save(fsSave, System.Drawing.Imaging.ImageFormat.Gif)
                Case 4
                    img.Save(fsSave, System.Drawing.Imaging.ImageFormat.Png)
            End Select

            Finally
                ' Closing in Finally releases the file even when Save throws.
                fsSave.Close()
            End Try
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub nudWidth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudWidth.ValueChanged
        txtHeight.Text = nudWidth.Value.ToString

        Dim oldImage As Image = ptbQRCode.Image
        ' Scaling always starts from original rather than from the current picture, so repeated
        ' resizing does not compound quality loss.
        ptbQRCode.Image = resizeQRCode(nudWidth.Value, nudWidth.Value)
        ' The replaced bitmap is disposed unless it is original, which later resizes still need.
        If oldImage IsNot Nothing AndAlso oldImage IsNot original Then oldImage.Dispose()
    End Sub

    Private Sub FrmInvQRCode_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.QRSize = nudWidth.Value
        My.Settings.Save()
    End Sub
End Class
