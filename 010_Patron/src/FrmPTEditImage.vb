' Lets the user drag a rectangle over the image in PBCrop, copies that region into cropBitmap and
' shows it in PBPreview; the TBresize slider then redraws the crop enlarged by an integer factor.
' Mouse down records the start corner, mouse move draws a temporary dashed outline, and mouse up
' does the copy, so the slider has nothing to scale until a crop exists. Saving passes whatever
' PBPreview shows to the caller through GetImg and closes with DialogResult OK.
Option Explicit On

Imports System.Drawing.Drawing2D

Public Class FrmPTEditImage

    Const FormID As Integer = 16

    Dim tempCnt As Boolean
    Private bm_dest As Bitmap
    Private bm_source As Bitmap
    Dim i As Int16 = 0

    Dim Img_ As System.Drawing.Image
    Dim Img As New ClassImage
    Public ReadOnly Property GetImg() As System.Drawing.Image
        Get
            Return Img_
        End Get
    End Property

    'for cropping
    Dim cropBitmap As Bitmap
    Dim cropX As Integer
    Dim cropY As Integer
    Dim cropWidth As Integer
    Dim cropHeight As Integer
    Dim oCropX As Integer
    Dim oCropY As Integer
    Dim tmppoint As Point

    Public cropPen As Pen
    Public cropPenSize As Integer = 1
    Public cropDashStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    Public cropPenColor As Color = Color.Black

    ''' <summary>
    ''' The first image is the crop source and the second starts in the preview, so saving before
    ''' any crop returns the second image.
    ''' </summary>
    Public Sub New(ByVal IImg As System.Drawing.Image, ByVal IImg2 As System.Drawing.Image)
        MyBase.New()
        InitializeComponent()
        Me.PBCrop.Image = IImg
        Me.PBPreview.Image = IImg2
        Me.PBPreview.SizeMode = PictureBoxSizeMode.CenterImage
    End Sub

    Private Sub TBresize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBresize.ValueChanged
        Try
            Dim iNum As Integer
            Dim p As New PictureBox
            iNum = Integer.Parse(CStr(TBresize.Value))
            p.Image = Me.cropBitmap
            If bm_source IsNot Nothing Then bm_source.Dispose()
            bm_source = New Bitmap(p.Image)
            p.Dispose()
            Dim oldDest As Bitmap = bm_dest
            ' Each slider change scales the stored crop, not the previous preview, so steps do not
            ' compound: a 40×30 crop at value 3 gives a 120×90 bitmap. A value of 0, or no crop
            ' yet, makes a Bitmap constructor throw, and the handler silently leaves the preview
            ' as it was.
            bm_dest = New Bitmap(bm_source.Width * iNum, bm_source.Height * iNum)
            Dim g As Graphics = Graphics.FromImage(bm_dest)
            ' Draw bm_source into bm_dest
            g.DrawImage(bm_source, 0, 0, bm_dest.Width + i, bm_dest.Height + i)
            g.Dispose()
            PBPreview.Image = bm_dest
            ' The old result is disposed only after the preview points at the new one, so the
            ' PictureBox never paints a disposed bitmap.
            If oldDest IsNot Nothing Then oldDest.Dispose()
            tempCnt = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCropSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCropSave.Click
        Try
            ' Stores the displayed image, cropped or resized, for GetImg before the dialog closes.
            Img_ = PBPreview.Image
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox("Error on Saving: " & ex.Message)
        End Try
    End Sub


    Private Sub PBCrop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBCrop.MouseDown
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                Me.cropX = e.X
                Me.cropY = e.Y
                ' Zeroing the size means a click without dragging fails the width check on mouse
                ' up and produces no crop.
                Me.cropWidth = 0
                Me.cropHeight = 0

                Me.cropPen = New Pen(Me.cropPenColor, Me.cropPenSize)
                Me.cropPen.DashStyle = Drawing2D.DashStyle.DashDotDot
                Me.Cursor = Cursors.Cross

            End If
            PBCrop.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PBCrop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBCrop.MouseMove
        Try
            If PBCrop.Image Is Nothing Then Exit Sub
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                ' Refresh repaints the control and erases the outline from the previous move; the
                ' rectangle drawn through CreateGraphics is not kept and vanishes on the next
                ' repaint.
                PBCrop.Refresh()
                Me.cropWidth = e.X - Me.cropX
                Me.cropHeight = e.Y - Me.cropY
                Dim g As Graphics = PBCrop.CreateGraphics
                g.DrawRectangle(Me.cropPen, Me.cropX, Me.cropY, Me.cropWidth, Me.cropHeight)
                g.Dispose()
            End If
        Catch ex As Exception
            If Err.Number = 5 Then Exit Sub
        End Try
    End Sub

    Private Sub PBCrop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBCrop.MouseUp
        Try
            Dim rect As Rectangle
            Dim sourceBitmap As Bitmap
            Dim cropGraphics As Graphics

            Me.Cursor = Cursors.Default

            Try
                ' Only a left-button drag that ends to the right of its start gives a width of at
                ' least one pixel.
                If e.Button <> Windows.Forms.MouseButtons.Left OrElse Me.cropWidth < 1 Then Exit Sub
                rect = New Rectangle(Me.cropX, Me.cropY, Me.cropWidth, Me.cropHeight)
                ' Scaling the image to the control's size lets mouse coordinates index pixels of
                ' this bitmap directly.
                sourceBitmap = New Bitmap(PBCrop.Image, PBCrop.Width, PBCrop.Height)

                Me.cropBitmap = New Bitmap(Me.cropWidth, Me.cropHeight)
                cropGraphics = Graphics.FromImage(Me.cropBitmap)

                cropGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                cropGraphics.PixelOffsetMode = PixelOffsetMode.HighQuality
                cropGraphics.CompositingQuality = CompositingQuality.HighQuality

                ' Copies the rect region of the scaled source to the origin of cropBitmap, which
                ' has exactly the size of rect.
                cropGraphics.DrawImage(sourceBitmap, 0, 0, rect, GraphicsUnit.Pixel)
                cropGraphics.Dispose()
                sourceBitmap.Dispose()

                PBPreview.SizeMode = PictureBoxSizeMode.CenterImage
                PBPreview.Image = Img.AutosizeImage(cropBitmap, PBPreview.Width, PBPreview.Height)

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

End Class
