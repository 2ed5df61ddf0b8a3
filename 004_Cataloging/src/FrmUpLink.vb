''' <summary>
''' Dialog that gathers catalog links, either web addresses typed into dgvLink or local files picked
''' into dgvFile, each kept as a subfield string that starts with the subfield code followed by "u".
''' When it is built, it reads the media upload URL from lib_fileurl, and uploadFile later sends
''' files there. btnSuccess checks that every web address answers and every local file exists, then
''' uploads the files. The upload completion handler fills getLinkTags with the link strings and the
''' strings of files that uploaded, then closes the dialog with OK. getLinkTags stays Nothing until
''' btnSuccess gets past its empty-grid check.
''' </summary>
Public NotInheritable Class FrmUpLink
    Const formID As Integer = 33

    ''' <summary>
    ''' Target folder handed to every UploadTarget that uploadFile builds.
    ''' </summary>
    Dim _folder As String
    Sub New(ByVal folder As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _folder = folder
        ' Replaces the header cell of the file grid's check column with the library's checkbox
        ' header.
        ColFChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader

        ' Runs here so picPath is set before any upload can start.
        getUrlPath()
    End Sub
    ''' <summary>
    ''' picPath is the part of the query result before '|' and is the base that every upload target
    ''' uses; dwnPath is the part after it.
    ''' </summary>
    Private picPath As String
    Private dwnPath As String

    ''' <summary>
    ''' Reset to a new list on each btnSuccess press that gets past the empty check, then filled
    ''' with the link rows and the successful file rows.
    ''' </summary>
    Private _getLinkTags As List(Of String)
    Public ReadOnly Property getLinkTags As List(Of String)
        Get
            Return _getLinkTags
        End Get
    End Property
    Private Sub getUrlPath()
        Dim db As New BelsaVik.Database.DbExecute
        Dim sql = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim path = db.GetResult(sql, New BelsaVik.Database.SQLParam(":GroupName", "Medias", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        If path = "" AndAlso db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf path <> "" Then
            picPath = path.Split("|")(0)
            dwnPath = path.Split("|")(1)
        End If

    End Sub


    ''' <summary>
    ''' Builds one upload target per local path, starts the upload and finishes the dialog in the
    ''' completion handler, not after StartUpload returns.
    ''' </summary>
    Private Sub uploadFile(ByVal paths As List(Of String))

        Me.Cursor = Cursors.WaitCursor
        Dim fName As New List(Of String)

        Dim tg As New List(Of BelsaVik.FileUploader.UploadTarget)
        For Each p In paths
            tg.Add(New BelsaVik.FileUploader.UploadTarget(picPath, p, _folder, "", "", "", "", "", ""))
            ' fName starts with every file name and loses the ones the failure message reports, so
            ' at the end it holds only uploaded names.
            fName.Add(IO.Path.GetFileName(p.Trim))
        Next

        Dim up As New BelsaVik.FileUploader
        AddHandler up.UploadFileCompleted, Sub(success, message)
                                               If Not success Then
                                                   ' Each line of the failure message is cut at "-->"
                                                   ' and the trimmed text before it is taken as a
                                                   ' failed file name and removed from fName.
                                                   Dim a = message.Replace(vbCrLf, vbLf).Split(vbLf)
                                                   Dim fl = ""
                                                   For Each it In a
                                                       fl = it.Substring(0, it.IndexOf("-->")).Trim
                                                       If fName.Contains(fl) Then
                                                           fName.Remove(fl)
                                                       End If
                                                   Next

                                                   MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & vbCrLf & getMessage("ไม่สามารถอัพโหลดไฟล์ ""{0}"" ได้", message), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                               End If

                                               ' Every file row is checked, including rows whose $u
                                               ' part was empty and so was never uploaded.
                                               For Each r As DataGridViewRow In dgvFile.Rows
                                                   Dim s = System.Text.RegularExpressions.Regex.Match(r.Cells(ColFLink.Name).Value, "(?<=\" & BelsaVik.Library.LibConfig.SubfieldCode & "[u])[^\" & BelsaVik.Library.LibConfig.SubfieldCode & "]+").Value
                                                   ' With a subfield code of "$", "$yTitle" has no "u"
                                                   ' part and is kept as it stands, while
                                                   ' "$uC:/a/b.pdf" is kept only if "b.pdf" is still in
                                                   ' fName.
                                                   If s.Trim = "" Then  ' มาจากการเชื่อมโยงภายนอก
                                                       _getLinkTags.Add(r.Cells(ColFLink.Name).Value)
                                                   Else
                                                       If fName.Contains(IO.Path.GetFileName(s.Trim)) Then
                                                           _getLinkTags.Add(r.Cells(ColFLink.Name).Value)
                                                       End If
                                                   End If

                                               Next
                                               Me.Cursor = Cursors.Default
                                               ' Setting DialogResult closes the modal form, so the
                                               ' dialog stays open until the upload reports back.
                                               Me.DialogResult = Windows.Forms.DialogResult.OK
                                           End Sub
        up.StartUpload(tg.ToArray)

    End Sub
 
    Private Function requireValue(ByVal require As Boolean, ByVal label As String, ByVal ctrl As Control) As Boolean
        If require AndAlso ctrl.Text.Trim = "" Then
            MessageBox.Show("โปรดกรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub tsbLAdd_Click(sender As Object, e As EventArgs) Handles tsbLAdd.Click
        Dim input As New FrmInputBox("รายการเชื่อมโยง", "เพิ่มรายการเชื่อมโยง")
        input.addTextBoxMultiLine("", "", True, AddressOf requireValue, 60)
        input.dialogWidth = 400
        If input.ShowDialog = Windows.Forms.DialogResult.OK Then
            dgvLink.Rows.Add(1)
            ' Text without any subfield code becomes the code plus "u" plus the text; text that
            ' already has the code is stored exactly as typed.
            If Not input.getResultControl(0).Text.Contains(BelsaVik.Library.LibConfig.SubfieldCode) Then
                dgvLink.Rows(dgvLink.Rows.Count - 1).Cells(ColLUrl.Name).Value = BelsaVik.Library.LibConfig.SubfieldCode & "u" & input.getResultControl(0).Text
            Else
                dgvLink.Rows(dgvLink.Rows.Count - 1).Cells(ColLUrl.Name).Value = input.getResultControl(0).Text
            End If

        End If

    End Sub

    Private Sub tsbLDel_Click(sender As Object, e As EventArgs) Handles tsbLDel.Click
        ' Collects the indexes of checked rows; CBool on an unticked (Nothing) cell gives False.
        Dim selRows = (From r As DataGridViewRow In dgvLink.Rows
                      Where CBool(r.Cells(ColLChk.Name).Value)
                      Select r.Index).ToList

        If selRows Is Nothing OrElse selRows.Count = 0 Then Exit Sub

        ' Removing from the highest index down keeps the lower indexes valid while rows are
        ' deleted.
        For Each r In selRows.OrderByDescending(Function(o) o)
            dgvLink.Rows.RemoveAt(r)
        Next

    End Sub

    Private Sub dgvLink_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
  Handles dgvLink.EditingControlShowing
        Select Case dgvLink.CurrentCell.ColumnIndex
            Case ColLUrl.DisplayIndex
                ' The URL cell's text editor is set read-only, so its text changes only through
                ' the add and edit dialogs.
                DirectCast(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
        End Select
    End Sub

    Private Sub dgvLink_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLink.CellClick
        ' Clicks on header cells arrive with index -1 and are ignored.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColLDel.DisplayIndex
                dgvLink.Rows.RemoveAt(e.RowIndex)
            Case ColLEdit.DisplayIndex
                ' Commits any pending cell edit so the dialog is filled with the current value.
                dgvLink.EndEdit()
                Dim input As New FrmInputBox("รายการเชื่อมโยง", "แก้ไขรายการเชื่อมโยง")
                input.addTextBoxMultiLine("", dgvLink.Rows(e.RowIndex).Cells(ColLUrl.Name).Value, True, AddressOf requireValue, 60)
                input.dialogWidth = 400
                If input.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvLink.Rows(e.RowIndex).Cells(ColLUrl.Name).Value = input.getResultControl(0).Text
                End If
        End Select

    End Sub

    Private Sub tsbFOpen_Click(sender As Object, e As EventArgs) Handles tsbFOpen.Click
        If dlgOpen.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim file = dlgOpen.FileNames.ToList
        ' New rows are appended after the existing ones, so row startInd + i holds file i.
        Dim startInd = dgvFile.Rows.Count
        For i = 0 To file.Count - 1

            dgvFile.Rows.Add(1)
            ' When the subfield code is a backslash, the path's backslashes are turned into '/' so
            ' they are not read as subfield delimiters.
            If BelsaVik.Library.LibConfig.SubfieldCode = "\" Then
                dgvFile.Rows(startInd + i).Cells(ColFLink.Name).Value = BelsaVik.Library.LibConfig.SubfieldCode & "u" & file(i).Replace("\", "/")
            Else
                dgvFile.Rows(startInd + i).Cells(ColFLink.Name).Value = BelsaVik.Library.LibConfig.SubfieldCode & "u" & file(i)
            End If
        Next
    End Sub

    Private Sub tsbFDel_Click(sender As Object, e As EventArgs) Handles tsbFDel.Click
        Dim selRows = (From r As DataGridViewRow In dgvFile.Rows
                      Where CBool(r.Cells(ColFChk.Name).Value)
                      Select r.Index).ToList

        If selRows Is Nothing OrElse selRows.Count = 0 Then Exit Sub

        For Each r In selRows.OrderByDescending(Function(o) o)
            dgvFile.Rows.RemoveAt(r)
        Next
    End Sub

    Private Sub dgvFile_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
   Handles dgvFile.EditingControlShowing
        Select Case dgvFile.CurrentCell.ColumnIndex
            Case ColFLink.DisplayIndex
                DirectCast(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
        End Select
    End Sub

    Private Sub dgvFile_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFile.CellClick
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColFDel.DisplayIndex
                dgvFile.Rows.RemoveAt(e.RowIndex)
            Case ColFEdit.DisplayIndex
                dgvFile.EndEdit()
                Dim input As New FrmInputBox("รายการเชื่อมโยง", "แก้ไขรายการเชื่อมโยง")
                input.addTextBoxMultiLine("", dgvFile.Rows(e.RowIndex).Cells(ColFLink.Name).Value, True, AddressOf requireValue, 60)
                input.dialogWidth = 400
                If input.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvFile.Rows(e.RowIndex).Cells(ColFLink.Name).Value = input.getResultControl(0).Text
                End If
        End Select
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        dgvLink.EndEdit()
        dgvFile.EndEdit()
        ' With both grids empty the dialog stays open and getLinkTags is left as it was.
        If dgvFile.Rows.Count = 0 AndAlso dgvLink.Rows.Count = 0 Then Exit Sub

        _getLinkTags = New List(Of String)

        If dgvLink.Rows.Count > 0 Then

            ' ทดสอบ link
            Dim s = (From r As DataGridViewRow In dgvLink.Rows
                     Select System.Text.RegularExpressions.Regex.Match(r.Cells(ColLUrl.Name).Value, "(?<=\" & BelsaVik.Library.LibConfig.SubfieldCode & "[u])[^\" & BelsaVik.Library.LibConfig.SubfieldCode & "]+").Value()).ToList

            s = s.Where(Function(o) o.Trim <> "").ToList

            Dim notAccess As New List(Of String)
            For Each url In s
                If url.ToLower.StartsWith("www.") Then url = "http://" & url
                Try
                    ' Any exception counts as unreachable, including the WebException that
                    ' GetResponse throws for error status codes.
                    Dim TestRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
                    Dim TestResponse As System.Net.HttpWebResponse = CType(TestRequest.GetResponse(), System.Net.HttpWebResponse)
                    If TestResponse IsNot Nothing Then TestResponse.Close()
                Catch ex As Exception
                    notAccess.Add(url)
                End Try
            Next

            If notAccess.Count > 0 Then
                MessageBox.Show(getMessage("ไม่สามารถเข้าถึง : {0}", vbCrLf & String.Join(vbCrLf, notAccess)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Returning here leaves the dialog open, and no file is checked or uploaded.
                Exit Sub
            End If

            ' Every link row is added as its full string, including rows whose "u" part was empty.
            For Each r As DataGridViewRow In dgvLink.Rows
                _getLinkTags.Add(r.Cells(ColLUrl.Name).Value)
            Next

        End If

        If dgvFile.Rows.Count > 0 Then
            Dim s = (From r As DataGridViewRow In dgvFile.Rows
                Select System.Text.RegularExpressions.Regex.Match(r.Cells(ColFLink.Name).Value, "(?<=\" & BelsaVik.Library.LibConfig.SubfieldCode & "[u])[^\" & BelsaVik.Library.LibConfig.SubfieldCode & "]+").Value()).ToList

            s = s.Where(Function(o) o.Trim <> "").ToList

            Dim notFound As New List(Of String)
            For Each f In s
                ' Uses the extracted "u" text as the file path; one missing file blocks the whole
                ' upload.
                If Not IO.File.Exists(f) Then
                    notFound.Add(f)
                End If
            Next

            If notFound.Count > 0 Then
                MessageBox.Show(getMessage("ไม่พบเอกสาร : {0}", vbCrLf & String.Join(vbCrLf, notFound)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Only the non-empty paths are passed, so fName in uploadFile lists just these files.
            uploadFile(s)
        Else
            ' With no files there is nothing to upload, so the dialog closes at once with the link
            ' tags alone.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
