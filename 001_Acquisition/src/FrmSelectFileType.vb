' Provides a dialog for downloading an import template in a chosen file format into a local folder
' the user picks. The constructor looks up the base download location for the Acquisition group,
' and every remote path is built from that base. The download handler combines the base, a
' template name picked by the kind passed to the constructor and the extension of the checked
' option, then hands that single target to FileUploader and reports the outcome from its
' completion event. A recursive helper can gather download targets for a whole remote folder tree.
Imports BelsaVik

Public Class FrmSelectFileType
    Inherits _inheritForm

    ''' <summary>
    ''' Used only to build the error code shown when a destination folder cannot be created.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmSelectFileType
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Only "resources", "vendor" and "bookfair" select a template; any other value leaves both
    ''' file names empty.
    ''' </summary>
    Dim Type As String = ""
    Dim strSQL As String = ""
    Dim path As String = ""

    Public Sub New(ByVal _type As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Type = _type
        Dim db As New Database.DbExecute
        strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Acquisition')"
        ' Base location for all remote paths; it is fetched once here, before any download can
        ' start.
        path = db.GetResult(strSQL)

    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Try

            Dim sourcefile As String = ""
            Dim destinationfile As String = ""
            Dim FileExtension As String = ""
            ' If no option is checked the extension stays empty, so the file names get no
            ' extension.
            If rdbExcel1.Checked Then
                FileExtension = ".xls"
            ElseIf rdbExcel2.Checked Then
                FileExtension = ".xlsx"
            ElseIf rdbCsv.Checked Then
                FileExtension = ".csv"
            ElseIf rdbText.Checked Then
                FileExtension = ".txt"
            End If
            ' Example: "vendor" with the second Excel option gives the remote path
            ' acqfiles/import_vendor_template.xlsx under the base, saved locally as
            ' import_vendor_template.xlsx.
            Select Case Type
                Case "resources"
                    sourcefile = "acqfiles/import_resources_template" & FileExtension
                    destinationfile = "import_resources_template" & FileExtension
                Case "vendor"
                    sourcefile = "acqfiles/import_vendor_template" & FileExtension
                    destinationfile = "import_vendor_template" & FileExtension
                Case "bookfair"
                    sourcefile = "acqfiles/import_bookfair_template" & FileExtension
                    destinationfile = "import_bookfair_template" & FileExtension
            End Select

            If DlgBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor

                Dim targetList As New List(Of FileUploader.DownloadTarget)

                Dim tmp = path & "/" & sourcefile

                ' The remote part joins with "/" and the local folder with "\".
                targetList.Add(New FileUploader.DownloadTarget(path & "/" & sourcefile, DlgBrowse.SelectedPath & "\" & destinationfile))

                Dim file As New FileUploader
                ' Add tracked file complete event.
                AddHandler file.DownloadFileCompleted, _
                    Sub(success As Boolean, message As String)
                        Cursor = Cursors.Default
                        If success = False Then
                            MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดไฟล์ vbCrLf{0}vbCrLf ได้", message.Replace("|", vbCrLf)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show(getMessage("ดาวน์โหลดไฟล์เสร็จสิ้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End Sub
                file.StartDownload(targetList.ToArray)
            End If

            ' Reached whether or not a folder was picked; setting DialogResult closes the form
            ' when it is shown modally.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถดาวน์โหลดเอกสารได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Retry tells the caller that the download could not be started.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End Try
    End Sub

    ''' <summary>
    ''' Adds to mulfile a target for every file under srcdir, recursing into subfolders and
    ''' mirroring them under destdir.
    ''' </summary>
    Private Sub AllItemDown(ByVal srcdir As String, ByVal destdir As String, ByRef mulfile As List(Of FileUploader.DownloadTarget))
        Try
            ' If the folder cannot be created, an error code such as 06.<formID>.1.1 is shown and
            ' nothing is added.
            If Not IO.Directory.Exists(destdir) Then
                IO.Directory.CreateDirectory(destdir)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        Dim fp As New FileOperator

        Dim value = fp.GetAllItem(path, srcdir, 1, 0)
        ' Entries are separated by "?" and the first piece is dropped; each entry is "name*flag".
        ' For "x?docs*0?a.xls*1", it recurses into docs and adds a.xls.
        Dim ls As List(Of String) = value.Split("?").ToList
        ls.RemoveAt(0)

        Dim subValue() As String
        For Each item In ls
            subValue = item.Split("*")
            If subValue(1) = "0" Then  ' is folder
                ' The subfolder's files go into the same list, since it is passed by reference.
                AllItemDown(srcdir & "/" & subValue(0), destdir & "/" & subValue(0), mulfile)
            Else
                mulfile.Add(New FileUploader.DownloadTarget(path & "/" & srcdir & "/" & subValue(0), destdir & "/" & subValue(0)))
            End If
        Next

    End Sub

End Class
