' Lets the user choose how inventory case locations are shown, either as a path drawn in a chosen
' colour or as points over a map image, and stores that choice in lib_parameter. On construction
' the form reads the upload and download URLs for the Inventory group, then loads the saved
' settings into the radio buttons, the colour box and the web-browser preview. On save, the chosen
' image is uploaded to the upload URL and its download URL is written back. InvItemCompare is a
' separate comparer that orders DataRows by three named columns.
Imports BelsaVik.Database
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class FrmInvSetting

    ''' <summary>
    ''' Sent in the error-code prefixes shown in the load and URL-lookup warnings.
    ''' </summary>
    Private Const formID As Integer = 44
    Private strSQL As String = ""
    Private picPath As String
    Private dwnPath As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        setUrlPath()
        ' Runs after setUrlPath, which fills picPath and dwnPath for a later save; loading itself
        ' does not use them.
        loadInvParameter()
    End Sub

    Private Sub loadInvParameter()
        ' Keys are lower-cased in SQL so that the lower-case Case labels below match however the
        ' keys are stored.
        strSQL = "select lower(key) key, value from lib_parameter where lower(key) in ('caseposition', 'casecolor', 'caseimage') "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim Err As String = db.GetError
        If Err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The bundled mappoint.png is shown first, and a caseimage row later in the loop
            ' replaces it. The ticks query string makes each URL unique so a cached copy is not
            ' reused.
            wbsImage.Navigate("file:///" & My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/mappoint.png?r=" & Now.Ticks.ToString)
            For Each row As DataRow In dt.Rows
                Select Case row("key").ToString
                    Case "caseposition"
                        If row("value").ToString <> "" Then
                            Select Case CType(row("value"), CasePosition)
                                Case CasePosition.Path
                                    rdbPath.Checked = True
                                Case Else
                                    rdbPoint.Checked = True
                            End Select
                        End If
                    Case "casecolor"
                        ' An empty value falls back to blue. If there is no casecolor row at all,
                        ' the colour set in the designer stays.
                        If row("value").ToString <> "" Then
                            ptbColor.BackColor = ColorTranslator.FromHtml(row("value").ToString)
                        Else
                            ptbColor.BackColor = Color.Blue
                        End If
                    Case "caseimage"
                        wbsImage.Navigate(row("value").ToString & "?r=" & Now.Ticks.ToString)
                End Select
            Next
        End If
    End Sub

    Private Sub saveInvParameter()
        Dim db As New DbExecute
        ' The lambda captures this db instance and writes to the shared strSQL field, so every
        ' update and the upload callback use the same connection object.
        Dim updateItem = Sub(f1 As String, f2 As String)
                             strSQL = "update lib_parameter set value=:value where lower(key)=:key "
                             db.Execute(strSQL, New SQLParam(":value", f1, OracleDbType.Varchar2, 100), New SQLParam(":key", f2, OracleDbType.Varchar2, 100))
                         End Sub

        updateItem(CStr(If(rdbPath.Checked, 1, 2)), "caseposition")
        ' In path mode only the position and colour are saved, and the stored image is left
        ' unchanged. In point mode the colour is not written.
        If rdbPath.Checked Then
            updateItem(ColorTranslator.ToHtml(ptbColor.BackColor), "casecolor")
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim savingFilenm As String = "mappoint.png"
            Dim selFile As String = dlgImage.FileName
            If selFile.Trim <> "" AndAlso IO.File.Exists(selFile.Trim) Then
                ' The upload keeps a fixed base name. For example, C:\maps\floor.jpg is uploaded
                ' as casepos.jpg and recorded as dwnPath & "/casepos.jpg".
                savingFilenm = "casepos" & IO.Path.GetExtension(selFile)
                Me.Cursor = Cursors.WaitCursor
                Dim uploader As New FileUploader
                ' caseimage is updated, and the dialog closes, only when the upload reports
                ' success. On failure the position has already been saved but the image URL keeps
                ' its old value.
                AddHandler uploader.UploadFileCompleted,
                    Sub(success As Boolean, message As String)
                        If success Then
                            updateItem(dwnPath & "/" & savingFilenm, "caseimage")
                            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            MessageBox.Show(getMessage("ไม่สามารถอัพโหลดไฟล์ ""{0}"" ได้", message), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Me.Cursor = Cursors.Default
                    End Sub
                uploader.StartUpload(New FileUploader.UploadTarget() {
                    New FileUploader.UploadTarget(picPath, selFile, "", savingFilenm, "", "", "", "", "")
                })
            Else
                ' No new file was chosen, so only the position has changed.
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub setUrlPath()
        Dim sqlText As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim db As New DbExecute
        ' The query joins url and download with a pipe, and both are split out below. If there is
        ' an error or no row, picPath and dwnPath stay unset.
        Dim rslt As String = db.GetResult(sqlText, New SQLParam(":GroupName", "Inventory", OracleDbType.Varchar2, 100))
        If rslt = "" AndAlso db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf rslt <> "" Then
            picPath = rslt.Split("|"c)(0)
            dwnPath = rslt.Split("|"c)(1)
        End If
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        ' The dialog starts from the current colour, so cancelling leaves it unchanged.
        dlgColor.Color = ptbColor.BackColor
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ptbColor.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        If dlgImage.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' This only previews the local file with spaces URL-encoded. Nothing is stored until
            ' Save uploads it.
            wbsImage.Navigate("file:///" & dlgImage.FileName.Replace(" ", "%20"))
        End If
    End Sub

    Private Sub wbsImage_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbsImage.DocumentCompleted
        If wbsImage.Document.Body.InnerHtml Is Nothing Then
            Exit Sub
        End If
        ' When an image has loaded, the page is rewritten through GenWebDocImage sized to the
        ' browser control.
        If wbsImage.Document.Images IsNot Nothing AndAlso wbsImage.Document.Images.Count > 0 Then
            wbsImage.Document.Write(ImageOnBrowser.GenWebDocImage(wbsImage.Document.Images(0), wbsImage.Size, "", False))
        Else
            ' Only a non-file URL with no image, such as an unreachable stored URL, falls back to
            ' the bundled map. A missing local file does not trigger another navigation, which
            ' prevents a loop.
            If Not e.Url.IsFile Then
                wbsImage.Navigate("file:///" & My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/mappoint.png")
            End If
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        saveInvParameter()
    End Sub

End Class

Public Class InvItemCompare
    Implements IComparer(Of DataRow)

    Private _callnofield As String
    Private _unitfield As String
    Private _copyfield As String

    Public Sub New(ByVal callnofield As String, unitfield As String, copyfield As String)
        _callnofield = callnofield
        _unitfield = unitfield
        _copyfield = copyfield
    End Sub

    ''' <summary>
    ''' Orders rows case-insensitively by call number, then unit, then copy, comparing character
    ''' codes. For example, with the same call number, unit "v.2" sorts after "v.10" because '2'
    ''' follows '1'. A null row, or any exception such as a missing column, makes the pair compare
    ''' equal.
    ''' </summary>
    Public Function Compare(x As DataRow, y As DataRow) As Integer Implements IComparer(Of DataRow).Compare
        If x Is Nothing OrElse y Is Nothing Then
            Return 0
        End If
        Dim comparer As StringComparer = StringComparer.OrdinalIgnoreCase
        Try
            If comparer.Compare(x(_callnofield).ToString, y(_callnofield).ToString) = 0 Then
                If comparer.Compare(x(_unitfield).ToString, y(_unitfield).ToString) = 0 Then
                    Return comparer.Compare(x(_copyfield).ToString, y(_copyfield).ToString)
                Else
                    Return comparer.Compare(x(_unitfield).ToString, y(_unitfield).ToString)
                End If
            Else
                Return comparer.Compare(x(_callnofield).ToString, y(_callnofield).ToString)
            End If
        Catch ex As Exception

        End Try
        Return 0
    End Function
End Class
