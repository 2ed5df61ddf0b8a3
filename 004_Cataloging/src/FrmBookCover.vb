' Shows and manages the cover images of one bibliographic record: the fixed slots fc, bc, tp and
' ib, plus a panel of numbered "tc" covers. The constructor reads the picture and download base
' paths from the database. It then points each WebBrowser at its thumbnail GIF,
' dwnPath/<number>/<number>-<tag>-t.gif, with a fallback image, and builds one browser for each tc
' file the file service lists. Every browser is handed browseAndUpload as its callback; upload,
' add and delete all rebuild the file tag from the control Name, so names must keep the "wbs"+tag
' form.
Imports System.Text.RegularExpressions
Imports BelsaVik
Public NotInheritable Class FrmBookCover
    Private Const formID As Integer = 25
    Private _bibid As String
    Private picPath As String = ""
    Private dwnPath As String = ""
    Sub New(ByVal bibid As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me._bibid = bibid
        ' This must run first, because every URL below is built from dwnPath and every upload,
        ' listing and delete from picPath; if the lookup fails, both stay "".
        getUrlPath()
        Dim img As New BelsaVik.ImageOnBrowser
        Dim NoImageUrl As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
        ' Strips every "b" and parses the rest as an integer, dropping leading zeros: "b0001234"
        ' gives "1234". A remainder that is not numeric throws.
        Dim bibDir As String = CInt(bibid.Replace("b", "")).ToString
        Dim ImageUrl As String = ""
        Dim ca As New Action(Of WebBrowser, Boolean)(AddressOf browseAndUpload)
        ' The ?r=<ticks> query makes each URL unique, so a freshly uploaded thumbnail is fetched
        ' instead of a cached copy.
        ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-fc-t.gif?r=" & Now.Ticks.ToString
        img.NavigateUrl(Me.wbsFC, ImageUrl, True, "", NoImageUrl, ca, Me.wbsFC, False)

        ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-bc-t.gif?r=" & Now.Ticks.ToString
        img.NavigateUrl(Me.wbsBC, ImageUrl, True, "", NoImageUrl, ca, Me.wbsBC, False)

        ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-tp-t.gif?r=" & Now.Ticks.ToString
        img.NavigateUrl(Me.wbsTP, ImageUrl, True, "", NoImageUrl, ca, Me.wbsTP, False)

        ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-ib-t.gif?r=" & Now.Ticks.ToString
        img.NavigateUrl(Me.wbsIB, ImageUrl, True, "", NoImageUrl, ca, Me.wbsIB, False)

        Dim listAllCover As New List(Of String)
        Dim fo As New BelsaVik.FileOperator
        ' Entries in the listing are separated by "?" and the first piece is dropped; within an
        ' entry, fields are split on "*" and the first field is taken as the file name.
        Dim aResult As List(Of String) = fo.GetAllFile(picPath, "/images/" & bibDir, 1, 0).Split("?"c).ToList
        aResult.RemoveAt(0)
        For Each sResult As String In aResult
            If sResult = "" Then
                Continue For
            End If
            Dim tResult() As String = sResult.Split("*"c)
            ' Matches tc with zero to two digits, e.g. "1234-tc-t.gif" and "1234-tc03-t.gif".
            If Regex.IsMatch(tResult(0), bibDir & "\-tc([0-9]{0,2})\-t\.gif", RegexOptions.IgnoreCase) Then
                listAllCover.Add(tResult(0).Replace("tc-t", "tc00-t"))
            End If
        Next
        ' With no tc files, wbsTC shows the fallback image directly through a file URL.
        If listAllCover.Count = 0 Then
            img.NavigateUrl(Me.wbsTC, "file:///" & NoImageUrl, True, "", NoImageUrl, ca, Me.wbsTC, False)
        Else
            Me.FlowLayoutPanel1.Controls.Clear()
            ' Two-digit padded names sort in numeric order: tc00, tc01, ..., tc10.
            listAllCover.Sort()
            For Each cName As String In listAllCover
                cName = cName.Replace("-tc00", "-tc")
                Dim tC As New WebBrowser
                ' Copies wbsFC's settings, including its ContextMenuStrip, which tsmDelCover_Click
                ' relies on to find the clicked browser.
                tC.IsWebBrowserContextMenuEnabled = wbsFC.IsWebBrowserContextMenuEnabled
                tC.ScrollBarsEnabled = wbsFC.ScrollBarsEnabled
                tC.Size = wbsFC.Size
                tC.WebBrowserShortcutsEnabled = wbsFC.WebBrowserShortcutsEnabled
                tC.ContextMenuStrip = wbsFC.ContextMenuStrip
                ' "1234-tc03-t.gif" gives "wbsTC03", and "1234-tc-t.gif" gives "wbsTC".
                tC.Name = "wbsTC" & cName.Replace(bibDir & "-tc", "").Replace("-t.gif", "")
                ImageUrl = dwnPath & "/" & bibDir & "/" & cName & "?r=" & Now.Ticks.ToString
                img.NavigateUrl(tC, ImageUrl, True, "", NoImageUrl, ca, tC, False)
                Me.FlowLayoutPanel1.Controls.Add(tC)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads one "url|download" value for the "Book Cover" group; the first part is used for file
    ''' operations and the second for display URLs.
    ''' </summary>
    Private Sub getUrlPath()
        Dim db As New BelsaVik.Database.DbExecute
        Dim sqlStr As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim realPath As String = db.GetResult(sqlStr, New BelsaVik.Database.SQLParam(":GroupName", "Book Cover", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' An empty result counts as failure: the database error is shown and both paths stay
        ' empty.
        If realPath = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.picPath = realPath.Split("|"c)(0)
            Me.dwnPath = realPath.Split("|"c)(1)
        End If
    End Sub

    ''' <summary>
    ''' tsbAddCover_Click passes removeUnsuccess = True, so a browser it has just added is removed
    ''' again if the dialog is cancelled or the upload fails.
    ''' </summary>
    Private Sub browseAndUpload(ByVal wbs As WebBrowser, ByVal removeUnsuccess As Boolean)
        Dim dResult As Windows.Forms.DialogResult
        dResult = Me.dlgOpenFile.ShowDialog
        If dResult = Windows.Forms.DialogResult.OK Then
            Dim fUploader As New BelsaVik.FileUploader
            AddHandler fUploader.UploadFileCompleted, Sub(success As Boolean, message As String)
                                                          Me.Cursor = Cursors.Default
                                                          If success = False Then
                                                              MessageBox.Show(getMessage("ไม่สามารถอัพโหลดไฟล์ vbCrLf{0}vbCrLf ได้", message.Replace("|", vbCrLf)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                          End If
                                                          ' A failed upload into an existing slot, or any
                                                          ' successful upload, reloads the thumbnail with a
                                                          ' new ticks value.
                                                          If success = False AndAlso removeUnsuccess = True Then
                                                              Me.FlowLayoutPanel1.Controls.Remove(wbs)
                                                              wbs.Dispose()
                                                          Else
                                                              Dim img As New BelsaVik.ImageOnBrowser
                                                              Dim NoImageUrl As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
                                                              Dim bibDir As String = CInt(Me._bibid.Replace("b", "")).ToString
                                                              Dim ImageUrl As String = ""
                                                              Dim ca As New Action(Of WebBrowser, Boolean)(AddressOf browseAndUpload)
                                                              ' "wbsTC03" gives the tag "tc03", and the URL
                                                              ' ".../1234/1234-tc03-t.gif".
                                                              ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-t.gif?r=" & Now.Ticks.ToString
                                                              img.NavigateUrl(wbs, ImageUrl, True, "", NoImageUrl, ca, wbs, False)
                                                          End If
                                                      End Sub
            ' "tc03" splits into tag "tc" and counter "03"; "fc" keeps an empty counter, and so
            ' does "tc" from the unnumbered wbsTC.
            Dim tag As String = wbs.Name.Replace("wbs", "").ToLower
            Dim counter As String = ""
            If tag.StartsWith("tc") Then
                counter = tag.Replace("tc", "")
                tag = "tc"
            End If
            Me.Cursor = Cursors.WaitCursor
            If counter = "" Then
                fUploader.StartUpload(New BelsaVik.FileUploader.UploadTarget(picPath, Me.dlgOpenFile.FileName, "", "", Me._bibid, tag, "", "", ""))
            Else
                fUploader.StartUpload(New BelsaVik.FileUploader.UploadTarget(picPath, Me.dlgOpenFile.FileName, "", "", Me._bibid, tag, counter, "", ""))
            End If
        Else
            If removeUnsuccess = True Then
                Me.FlowLayoutPanel1.Controls.Remove(wbs)
                wbs.Dispose()
            End If
        End If
    End Sub

    Private Sub tsbAddCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddCover.Click
        ' Takes the highest control name by string order: for wbsTC, wbsTC01 and wbsTC02, this is
        ' "wbsTC02".
        Dim coverNo As String = (From c As Control In Me.FlowLayoutPanel1.Controls Select c.Name).Max

        coverNo = coverNo.Replace("wbsTC", "")
        ' Only the unnumbered wbsTC leaves "", which is treated as "00" so the next cover becomes
        ' "01".
        If coverNo = "" Then
            coverNo = "00"
        End If
        ' "02" becomes 3 and then "03", keeping the two-digit form the constructor's pattern
        ' expects.
        coverNo = (CInt(coverNo) + 1).ToString("00")
        Dim tC As New WebBrowser
        tC.IsWebBrowserContextMenuEnabled = Me.wbsFC.IsWebBrowserContextMenuEnabled
        tC.ScrollBarsEnabled = Me.wbsFC.ScrollBarsEnabled
        tC.Size = Me.wbsFC.Size
        tC.WebBrowserShortcutsEnabled = Me.wbsFC.WebBrowserShortcutsEnabled
        tC.ContextMenuStrip = Me.wbsFC.ContextMenuStrip
        tC.Name = "wbsTC" & coverNo
        Dim img As New BelsaVik.ImageOnBrowser
        Dim NoImageUrl As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
        Dim bibDir As String = CInt(Me._bibid.Replace("b", "")).ToString
        Dim ImageUrl As String = ""
        Dim ca As New Action(Of WebBrowser, Boolean)(AddressOf browseAndUpload)
        ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-" & tC.Name.Replace("wbs", "").ToLower & "-t.gif?r=" & Now.Ticks.ToString
        ' The thumbnail is set up before the upload, so the new slot can show the fallback while
        ' the file dialog is open.
        img.NavigateUrl(tC, ImageUrl, True, "", NoImageUrl, ca, tC, False)
        Me.FlowLayoutPanel1.Controls.Add(tC)
        browseAndUpload(tC, True)
    End Sub

    Private Sub tsmDelCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelCover.Click
        ' SourceControl is the control the context menu was opened on; this works because every
        ' cover browser shares the same menu.
        Dim wbs As WebBrowser = Me.ContextMenuStrip1.SourceControl
        Dim bibDir As String = CInt(Me._bibid.Replace("b", "")).ToString

        Me.Cursor = Cursors.WaitCursor
        Dim aFail As New List(Of String)
        Dim fo As New BelsaVik.FileOperator
        ' Removes the master JPG, the -a JPG and the thumbnail GIF; any reply other than "Success"
        ' is recorded by file name.
        If fo.Delete(picPath, "master/" & bibDir & "/" & bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-m.jpg") <> "Success" Then
            aFail.Add(bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-m.jpg")
        End If
        If fo.Delete(picPath, "images/" & bibDir & "/" & bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-a.jpg") <> "Success" Then
            aFail.Add(bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-a.jpg")
        End If
        If fo.Delete(picPath, "images/" & bibDir & "/" & bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-t.gif") <> "Success" Then
            aFail.Add(bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-t.gif")
        End If
        Me.Cursor = Cursors.Default
        ' All failed deletions are reported together in one warning.
        If aFail.Count > 0 Then
            MessageBox.Show(getMessage("ไม่สามารถลบไฟล์ vbCrLf{0}vbCrLf ได้", String.Join(vbCrLf, aFail)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' A tc browser is removed only while the panel holds more than one control, so one tc slot
        ' always stays; fixed slots and the last tc slot are instead reloaded, which shows the
        ' fallback once the files are gone.
        If wbs.Name.StartsWith("wbsTC") AndAlso Me.FlowLayoutPanel1.Controls.Count > 1 Then
            Me.FlowLayoutPanel1.Controls.Remove(wbs)
            wbs.Dispose()
        Else
            Dim img As New BelsaVik.ImageOnBrowser
            Dim NoImageUrl As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
            Dim ImageUrl As String = ""
            ImageUrl = dwnPath & "/" & bibDir & "/" & bibDir & "-" & wbs.Name.Replace("wbs", "").ToLower & "-t.gif?r=" & Now.Ticks.ToString
            Dim ca As New Action(Of WebBrowser, Boolean)(AddressOf browseAndUpload)
            img.NavigateUrl(wbs, ImageUrl, True, "", NoImageUrl, ca, wbs, False)
        End If

    End Sub
End Class
