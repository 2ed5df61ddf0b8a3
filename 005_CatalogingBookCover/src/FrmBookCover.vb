' Shows and manages the cover thumbnails of one bibliographic record, identified by the number
' passed to the constructor. The constructor loads the fixed slots (fc, bc, tp, ib) and one
' browser per "tc" image found on the server into FlowLayoutPanel1. Each browser's Name encodes
' its image type and code, and the upload, reload and delete code all rebuild file names from that
' Name, so the "wbs" + type (+ two-digit code) naming must be kept. browseAndUpload is handed to
' ImageOnBrowser with each browser as the action, and it reloads the slot after every upload.
Imports System.Text.RegularExpressions

Public NotInheritable Class FrmBookCover
    Dim _bibno As Integer

    Public Sub New(bibno As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _bibno = bibno
        Dim brs As New ImageOnBrowser
        Dim srcUrl As String = ""

        ' One delegate is shared by every slot. Each NavigateUrl call also passes the browser
        ' itself and False, which match browseAndUpload's two parameters.
        Dim br As Action(Of WebBrowser, Boolean) = AddressOf Me.browseAndUpload
        srcUrl = dwnUrl & "/" & bibno & "/" & bibno & "-fc-t.gif"
        brs.NavigateUrl(wbsFC, srcUrl, True, "", br, wbsFC, False)
        srcUrl = dwnUrl & "/" & bibno & "/" & bibno & "-bc-t.gif"
        brs.NavigateUrl(wbsBC, srcUrl, True, "", br, wbsBC, False)
        srcUrl = dwnUrl & "/" & bibno & "/" & bibno & "-tp-t.gif"
        brs.NavigateUrl(wbsTP, srcUrl, True, "", br, wbsTP, False)
        srcUrl = dwnUrl & "/" & bibno & "/" & bibno & "-ib-t.gif"
        brs.NavigateUrl(wbsIB, srcUrl, True, "", br, wbsIB, False)

        Dim tcList As New List(Of String)
        Dim fo As New FileOperator
        ' The listing is split on "?" and its first piece is dropped. Each remaining entry is
        ' split on "*", and only its first field, the file name, is used.
        Dim lstCate As List(Of String) = fo.GetAllFile(updUrl, "/images/" & bibno, 1, 0).Split("?").ToList
        lstCate.RemoveAt(0)

        For Each cate As String In lstCate
            If (cate = "") Then Continue For
            Dim s As String() = cate.Split("*")
            ' This matches unnumbered and numbered tc thumbnails, e.g. "123-tc-t.gif" and
            ' "123-tc05-t.gif" for bibno 123.
            If Regex.IsMatch(s(0), bibno & "\-tc([0-9]{0,2})\-t\.gif", RegexOptions.IgnoreCase) Then
                ' Renaming "tc-t" to "tc00-t" makes the unnumbered file sort ahead of "tc01".
                tcList.Add(s(0).Replace("tc-t", "tc00-t"))
            End If
        Next
        If tcList.Count = 0 Then
            srcUrl = dwnUrl & "/" & bibno & "/" & bibno & "-tc-t.gif"
            brs.NavigateUrl(wbsTC, srcUrl, True, "", br, wbsTC, False)
        Else
            FlowLayoutPanel1.Controls.Clear()

            tcList.Sort()

            For Each tc In tcList

                ' This undoes the temporary "tc00" rename, so the unnumbered file gets its real
                ' URL again.
                tc = tc.Replace("-tc00", "-tc")

                Dim wbtmp As New WebBrowser
                wbtmp.IsWebBrowserContextMenuEnabled = wbsFC.IsWebBrowserContextMenuEnabled
                wbtmp.ScrollBarsEnabled = wbsFC.ScrollBarsEnabled
                wbtmp.Size = wbsFC.Size
                wbtmp.WebBrowserShortcutsEnabled = wbsFC.WebBrowserShortcutsEnabled
                wbtmp.ContextMenuStrip = wbsFC.ContextMenuStrip
                ' Names the browser with the number left after the prefix and suffix are removed:
                ' "123-tc05-t.gif" gives "wbsTC05", and "123-tc-t.gif" gives "wbsTC".
                ' tsbAddCover_Click reads these names back.
                wbtmp.Name = "wbsTC" & (tc.Replace(bibno & "-tc", "")).Replace("-t.gif", "")
                srcUrl = dwnUrl & "/" & bibno & "/" & tc
                brs.NavigateUrl(wbtmp, srcUrl, True, "", br, wbtmp, False)
                FlowLayoutPanel1.Controls.Add(wbtmp)


            Next
        End If


    End Sub

    ''' <summary>
    ''' removeUnsuccess is True only for a browser created by tsbAddCover_Click. In that case a
    ''' cancelled dialog or a failed upload removes and disposes the browser instead of leaving an
    ''' empty slot.
    ''' </summary>
    Private Sub browseAndUpload(wbs As WebBrowser, removeUnsuccess As Boolean)
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim upload As New FileUploader
            ' The handler restores the cursor set to WaitCursor below. On failure it shows the
            ' message with each "|" turned into a line break. Otherwise it reloads the thumbnail
            ' from the name rebuilt from wbs.Name.
            AddHandler upload.UploadFileCompleted, Sub(success As Boolean, message As String)
                                                       Me.Cursor = Cursors.Default
                                                       If (Not success) Then MessageBox.Show(String.Format("ไม่สามารถอัพโหลดไฟล์ " & vbCrLf & "{0}" & vbCrLf & " ได้", message.Replace("|", vbCrLf)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                       If Not success AndAlso removeUnsuccess Then
                                                           FlowLayoutPanel1.Controls.Remove(wbs)
                                                           wbs.Dispose()
                                                       Else
                                                           Dim srcUrl As String = dwnUrl & "/" & _bibno & "/" & _bibno & "-" & wbs.Name.Replace("wbs", "").ToLower & "-t.gif"
                                                           Dim br As Action(Of WebBrowser, Boolean) = AddressOf Me.browseAndUpload
                                                           Dim brs As New ImageOnBrowser
                                                           brs.NavigateUrl(wbs, srcUrl, True, "", br, wbs, False)
                                                       End If
                                                   End Sub
            'get code/imageType from wbs name.
            Dim imgType As String = wbs.Name.Replace("wbs", "").ToLower

            Dim imgCode As String = ""
            ' "wbsTC05" gives type "tc" with code "05". "wbsFC" gives type "fc", and "wbsTC" gives
            ' "tc", both with an empty code.
            If imgType.StartsWith("tc") Then

                imgCode = imgType.Replace("tc", "")
                imgType = "tc"
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The record id is "b" plus the bibno padded to eight digits, e.g. 123 becomes
            ' "b00000123".
            If imgCode = "" Then
                'imgCode is empty.
                upload.StartUpload({New FileUploader.UploadTarget(updUrl, dlgOpenFile.FileName, "", "", "b" & _bibno.ToString("00000000"), imgType, "", "", "")})
            Else
                upload.StartUpload({New FileUploader.UploadTarget(updUrl, dlgOpenFile.FileName, "", "", "b" & _bibno.ToString("00000000"), imgType, imgCode, "", "")})
            End If
        Else
            If removeUnsuccess Then FlowLayoutPanel1.Controls.Remove(wbs) : wbs.Dispose()
        End If
    End Sub

    Private Sub tsbAddCover_Click(sender As Object, e As EventArgs) Handles tsbAddCover.Click
        ' Takes the string maximum of the names. This works because codes are two digits: "wbsTC",
        ' "wbsTC01" and "wbsTC03" give "03", so the new code is "04".
        Dim codeMax As String = FlowLayoutPanel1.Controls.Cast(Of Control).Max(Function(c) c.Name)
        codeMax = codeMax.Replace("wbsTC", "")
        ' When only the unnumbered "wbsTC" exists, the stripped name is empty and the new code
        ' becomes "01".
        If (codeMax = "") Then codeMax = "00"
        codeMax = (CInt(codeMax) + 1).ToString("00")
        'build new browser
        Dim wbtmp As New WebBrowser
        wbtmp.IsWebBrowserContextMenuEnabled = wbsFC.IsWebBrowserContextMenuEnabled
        wbtmp.ScrollBarsEnabled = wbsFC.ScrollBarsEnabled
        wbtmp.Size = wbsFC.Size
        wbtmp.WebBrowserShortcutsEnabled = wbsFC.WebBrowserShortcutsEnabled
        wbtmp.ContextMenuStrip = wbsFC.ContextMenuStrip
        wbtmp.Name = "wbsTC" & codeMax
        Dim srcUrl As String = dwnUrl & "/" & _bibno & "/" & _bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-t.gif"
        Dim br As Action(Of WebBrowser, Boolean) = AddressOf Me.browseAndUpload
        Dim brs As New ImageOnBrowser

        brs.NavigateUrl(wbtmp, srcUrl, True, "", br, wbtmp, False)
        FlowLayoutPanel1.Controls.Add(wbtmp)
        ' Opens the file dialog at once, passing True so the new browser disappears if the user
        ' cancels or the upload fails.
        browseAndUpload(wbtmp, True)
    End Sub

    Private Sub tsmDelCover_Click(sender As Object, e As EventArgs) Handles tsmDelCover.Click
        ' This acts on whichever browser opened the context menu.
        Dim wbtmp As WebBrowser = ContextMenuStrip1.SourceControl
        Me.Cursor = Cursors.WaitCursor
        Dim unSuccess As New List(Of String)
        Dim fo As New FileOperator
        ' Each image has a master JPEG under "master/", plus an "-a.jpg" and a thumbnail under
        ' "images/". Each is deleted separately, and any name whose result is not "Success" is
        ' collected.
        If (fo.Delete(updUrl, "master/" & _bibno & "/" & _bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-m.jpg")) <> "Success" Then
            unSuccess.Add(_bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-m.jpg")
        End If
        If (fo.Delete(updUrl, "images/" & _bibno & "/" & _bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-a.jpg")) <> "Success" Then
            unSuccess.Add(_bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-a.jpg")
        End If
        If (fo.Delete(updUrl, "images/" & _bibno & "/" & _bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-t.gif")) <> "Success" Then
            unSuccess.Add(_bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-t.gif")
        End If
        Me.Cursor = Cursors.Default

        ' A tc browser is removed only when it is not the last control in the panel. Fixed slots
        ' and the last tc browser stay and are reloaded instead.
        If wbtmp.Name.StartsWith("wbsTC") AndAlso FlowLayoutPanel1.Controls.Count > 1 Then
            FlowLayoutPanel1.Controls.Remove(wbtmp)
            wbtmp.Dispose()
        Else
            Dim brs As New ImageOnBrowser
            Dim br As Action(Of WebBrowser, Boolean) = AddressOf Me.browseAndUpload
            Dim srcUrl As String = dwnUrl & "/" & _bibno & "/" & _bibno & "-" & wbtmp.Name.Replace("wbs", "").ToLower & "-t.gif"
            brs.NavigateUrl(wbtmp, srcUrl, True, "", br, wbtmp, False)
        End If

    End Sub
End Class
