' Adds the request form's side actions. It builds an address slip that includes a QR code of the
' request code and passes it to the document form. It uploads a resized payment-slip image under
' the request id and later downloads that image on a background worker to show it. The upload
' stores the remote file name in the link label's Tag, and the link click reads that Tag to choose
' between uploading and viewing. The other handlers change the pickup point and time, reload data
' after child dialogs close, keep the districts in step with the province, and limit shipping-cost
' input to digits.
Imports BelsaVik.Dates
Imports System.Threading
Imports System.IO
Imports System.Drawing
Imports Circulation.FrmCirDoc

Partial Public Class FrmCirRDRequestInfo
    Inherits BelsaVik._inheritForm

    Private Sub btnPrintAddress_Click(sender As Object, e As EventArgs) Handles btnPrintAddress.Click
        Dim iswait As Boolean = False

        Dim dt As DataTable
        Dim dt1 As New DataTable
        Dim requestcode As String = ""
        Dim qrpath As String = ""
        Try

            ' A Nothing table ends the handler before any slip opens. A table with no rows passes
            ' this check, and the first-row reads below then throw into the outer Catch.
            dt = rd.getdeliveryAddress(requestid, ddTypeid)
            If IsNothing(dt) Then
                MessageBox.Show("ไม่พบข้อมูล")
                Exit Sub
            End If

            ' A failure here is shown and not rethrown, so the row is still built. If the request
            ' code read fails, qrpath stays empty and Image.FromFile later throws into the outer
            ' Catch.
            Try
                requestcode = dtrequest.Rows(0)("requestcode").ToString

                ' The QR image of the request code (150 x 150, UTF-8) is made here, saved under
                ' the request code in the Circulation folder, read back into bytes and deleted
                ' once the row is built.
                qrpath = Application.StartupPath & "/Circulation/" & requestcode & ".png"
                Dim qr As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.QR_CODE,
                    .Options = New ZXing.QrCode.QrCodeEncodingOptions With {.Width = 150, .Height = 150, .CharacterSet = "UTF-8"}}
                Using qrimg As Bitmap = qr.Write(requestcode)
                    qrimg.Save(qrpath, Imaging.ImageFormat.Png)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' Every column is text except qrimg, which holds the encoded image bytes.
            dt1.Columns.Add("id", GetType(String))
            dt1.Columns.Add("name", GetType(String))
            dt1.Columns.Add("address", GetType(String))
            dt1.Columns.Add("district", GetType(String))
            dt1.Columns.Add("province", GetType(String))
            dt1.Columns.Add("zipcode", GetType(String))
            dt1.Columns.Add("tel", GetType(String))
            dt1.Columns.Add("requestcode", GetType(String))
            dt1.Columns.Add("qrimg", GetType(Byte()))

            Dim dr As DataRow = dt1.NewRow
            dr("id") = ""
            dr("name") = objpatron.Patronname
            dr("address") = dt.Rows(0)("addr1").ToString()
            dr("district") = dt.Rows(0)("addr2").ToString()
            dr("province") = dt.Rows(0)("province").ToString()
            dr("zipcode") = dt.Rows(0)("postcode").ToString()
            dr("tel") = dt.Rows(0)("tel").ToString()
            dr("requestcode") = dtrequest.Rows(0)("requestcode").ToString

            ' Image.FromFile keeps the file locked until the image is disposed, which is why
            ' img.Dispose() must run before File.Delete.
            Dim img As Image = Image.FromFile(qrpath)

            Dim converter As ImageConverter = New ImageConverter()
            ' ImageConverter returns the image as a byte array in its stored format, here PNG.
            Dim imgBytes As Byte() = CType(converter.ConvertTo(img, GetType(Byte())), Byte())

            dr("qrimg") = imgBytes

            dt1.Rows.Add(dr)
            img.Dispose()
            If qrpath <> "" Then
                If File.Exists(qrpath) Then
                    File.Delete(qrpath)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' This line runs even after a caught error, so the document form can open with a dt1 that
        ' has no rows.
        Dim frm As New FrmCirDoc("RDDELIVERY", dt1, Nothing)
        frm.Show()
    End Sub

    Private Sub btnupload_Click(sender As Object, e As EventArgs) Handles btnupload.Click
        Dim openFileDialog As New OpenFileDialog()

        openFileDialog.Filter = "(JPEG Files)*.jpg|*.jpg|(JPEG Files)*.jpeg|*.jpeg|(BMP Files)*.bmp| *.bmp|(GIF FILE)*.gif|*.gif "
        Try
            If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                If openFileDialog.FileName = "" Then Exit Sub

                Dim filename As String

                Dim src As Image = Bitmap.FromFile(openFileDialog.FileName)
                ' ResizePatronImage returns src itself when src is narrower than 500 pixels, so
                ' dest is disposed only when it is a separate bitmap.
                Dim dest As Image = ResizePatronImage(src)

                Dim fi As New FileInfo(openFileDialog.FileName)
                ' The local copy is always named tmp with the source extension in the current
                ' directory, and each upload overwrites it.
                filename = Directory.GetCurrentDirectory() & "\tmp" & fi.Extension

                dest.Save(filename)
                If dest IsNot src Then dest.Dispose()
                src.Dispose()

                ' The remote name is the request id plus the extension, for example 123 and .jpg
                ' give 123.jpg, so a repeat upload for the same request reuses the name.
                Dim picname As String = requestid & New FileInfo(filename).Extension

                Dim wc As New System.Net.WebClient
                wc.Credentials = New System.Net.NetworkCredential(pic12User, pic12pwd)
                wc.UploadFile(pic12path & "/" & picname, filename)

                ' Setting Tag switches the link from upload mode to view mode.
                llpaymentslip.Tag = picname
                llpaymentslip.Text = "View"


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Scales an image down to a width of 500 and keeps its aspect ratio. For example, 1000x800
    ''' becomes 500x400. Narrower images come back as the same object, not a copy.
    ''' </summary>
    Function ResizePatronImage(ByVal image As Image) As Image
        Dim newWidth As Integer = 500
        If image.Width < newWidth Then
            Return image
        End If

        Dim originalWidth = image.Width
        Dim originalHeight = image.Height

        ' Single division keeps the fraction. For 1200x900 the scale is about 0.4167, so the new
        ' height is 375.
        Dim scale = CSng(newWidth) / CSng(originalWidth)

        Dim newHeight = CInt(originalHeight * scale)

        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphic As Graphics = Graphics.FromImage(newImage)
            graphic.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphic.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using

        Return newImage
    End Function


    Private Sub llpaymentslip_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llpaymentslip.LinkClicked
        ' With no Tag, nothing has been uploaded yet, so the click starts an upload instead.
        If llpaymentslip.Tag Is Nothing Then
            btnupload_Click(btnupload, New System.EventArgs)
        Else

            ' RunWorkerAsync throws when the worker is busy, so a running download is cancelled
            ' first. Messages are then pumped until the worker reports it has stopped.
            If BackgroundWorker1.IsBusy Then
                BackgroundWorker1.CancelAsync()
            End If

            Do While BackgroundWorker1.IsBusy
                Application.DoEvents()
            Loop

            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync(pic12path & "/" & llpaymentslip.Tag.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. Cancellation is checked only once, before the download starts. A
    ''' download error is swallowed and leaves Result as Nothing.
    ''' </summary>
    Private Sub BWPBMember_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Do some time-consuming work on this thread.

        ' check CancellationPending property to determine if user clicked Cancel button 
        ' if CancellationPending is true then   
        If BackgroundWorker1.CancellationPending Then
            ' Yes   
            ' set Cancel property of the e (DoWorkEventArgs object)  
            e.Cancel = True
            '   and set Result property to Nothing   
            e.Result = Nothing
        Else

            ' No   
            Dim imagePath As String = e.Argument.ToString

            Try
                Dim wc As New System.Net.WebClient
                wc.Credentials = New System.Net.NetworkCredential(pic12User, pic12pwd)
                ' The stream stays open, because an image built with Image.FromStream needs its
                ' stream for as long as the image is used.
                e.Result = New MemoryStream(wc.DownloadData(imagePath))
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub BWPBMember_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' A cancel and a failed download both give the placeholder.
        If Not e.Cancelled AndAlso e.Result IsNot Nothing Then   ' if Result is not Nothing then  
            payImg = Image.FromStream(e.Result)  'create an Image object from it 
        Else
            payImg = My.Resources.no_image
        End If


        ' The slip form is shown modally, so this handler waits until it closes.
        Dim frm As New FrmCirRDPaySlip(payImg)
        frm.ShowDialog()
    End Sub

    Private Sub cboprovince_SelectionChangeCommitted(sender As Object, e As EventArgs)

        ' SelectedValue is read before the index test, and index 0 is treated as no province
        ' chosen.
        Dim provinceid As String = cboprovince.SelectedValue.ToString

        If cboprovince.SelectedIndex = 0 Then
            Exit Sub
        End If

        Try
            If Not IsNothing(dtdistrict) Then
                ' CopyToDataTable throws when no district matches, and the empty Catch then leaves
                ' the previous district list in place.
                cbodistrict.DataSource = dtdistrict.Select("provinceid = '" & cboprovince.SelectedValue.ToString & "'").CopyToDataTable
                cbodistrict.ValueMember = "districtid"
                cbodistrict.DisplayMember = "districtname"
                cbodistrict.SelectedValue = 0

            End If
        Catch ex As Exception

        End Try

        Try
            ' After rebinding, a selected district that belongs to a different province is reset
            ' to the first entry.
            Dim dr() As DataRow = dtdistrict.Select("districtid = '" & cbodistrict.SelectedValue.ToString & "'")
            If Not cbodistrict.SelectedIndex = 0 Then
                If dr(0)("provinceid").ToString <> provinceid Then
                    cbodistrict.SelectedIndex = 0

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPointchange_Click(sender As Object, e As EventArgs) Handles btnPointchange.Click
        ' The current point id is read from txtpointname.Tag, so that Tag must be set before this
        ' button is used.
        Dim frm As New FrmCirRDEditPointTime(dtrequest.Rows(0)("locationid").ToString, txtpointname.Tag.ToString)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtpointname.Text = frm.pointname
            txtpointname.Tag = frm.pointid

            ' An empty send date clears both the shown time and its Tag.
            If frm.ddsenddate = "" Then
                txttimesend.Text = ""
                txttimesend.Tag = ""
            Else
                ' Text holds the date formatted in the UI culture, while Tag keeps the raw date
                ' and time text used in the comparison below.
                txttimesend.Text = CDate(DateTime.to_ShortDate(frm.ddsenddate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(frm.ddsendtime)
                txttimesend.Tag = frm.ddsenddate & " " & frm.ddsendtime
            End If

            txtpointname.BackColor = SystemColors.Info
            txttimesend.BackColor = SystemColors.Info
            ' ChangeFlagRequest becomes 11 only when the point name or the date and time differ
            ' from rd's PointName and DeliveryDate plus DeliveryTime. Otherwise it keeps its
            ' value.
            If rd.PointName <> txtpointname.Text OrElse txttimesend.Tag.ToString <> rd.DeliveryDate & " " & rd.DeliveryTime Then
                ChangeFlagRequest = 11 'แก้ไขสถานที่วัน เวลา นัดรับ
            End If

        End If
    End Sub

    Private Sub btnCheckout_Click(sender As Object, e As EventArgs) Handles btnCheckout.Click

        Dim frm As New FrmCirRDCheckout(requestid, patronid)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the item list is reloaded after a confirmed checkout.
            ShowREQItem()
        End If

    End Sub
    Private Sub btnTransit_Click(sender As Object, e As EventArgs) Handles btnTransit.Click
        Dim frm As New FrmCirRDTransit(txtrequestcode.Text)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' pageChange makes the form return OK when it closes, so its caller can see that the
            ' request changed.
            pageChange = True
            ShowRequest()

        End If
    End Sub
    Private Sub FrmCirRDRequestInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If pageChange Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub txtshippingcost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtshippingcost.KeyPress
        Dim index As Short = CShort(Asc(e.KeyChar))
        ' Setting Handled to True drops the key, so only the characters that CheckDigitOnly allows
        ' reach the box.
        e.Handled = CheckDigitOnly(index)
    End Sub

    ''' <summary>
    ''' Returns True to reject a key. Codes 48 to 57 ('0' to '9'), backspace, Enter and 46 ('.')
    ''' return False. For example, 'a' is 97 and returns True.
    ''' </summary>
    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57
                Return False
            Case vbKeyBack, vbKeyReturn, 46
                Return False
            Case Else
                Return True
        End Select
    End Function

End Class
