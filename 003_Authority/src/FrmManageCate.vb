' A dialog that shows, adds or edits one row of LIB_AUTHCATEGORY, with the mode ("view", "insert"
' or "edit") and a category id passed to the constructor. The constructor reads the picture server
' address and login from lib_picparameter. For view and edit, Load fills the text boxes from the
' database and fetches the stored picture over HTTP on a BackgroundWorker, showing a loading image
' until it arrives. On OK the Thai name is required: edit updates the row, while insert checks for
' duplicate names, inserts, reads the new id back and stores a picture name built from it.
' ReturnStatus tells the caller whether OK ran to the end.
Imports BelsaVik.Database
Imports System.IO
Imports System.Net

Public Class FrmManageCate
    Inherits BelsaVik._inheritForm

    Private strSQL As String

    ''' <summary>
    ''' Mode of the dialog; only "view", "insert" and "edit" are handled by Refresh, Load and
    ''' btnOK_Click, so any other value gets no mode-specific setup.
    ''' </summary>
    Private Flag As String = "insert"
    ''' <summary>
    ''' Id of the category being shown or changed; on insert it is replaced by the id read back
    ''' after the INSERT, so the picture file name and the follow-up update use the new id.
    ''' </summary>
    Private CateID As String = ""
    Private CateName As String = ""
    Private CateDetail As String = ""
    Private CateImg As String = ""
    ''' <summary>
    ''' Becomes True only when btnOK_Click reaches its end without a database error; callers read it
    ''' through ReturnStatus.
    ''' </summary>
    Private ReturnCate As Boolean = False

    Private dt As DataTable

    Private dict As Dictionary(Of String, String)

    ''' <summary>
    ''' Defaults that Refresh replaces with getMessage translations.
    ''' </summary>
    Private Alert_Insert As String = "Please insert category name"
    Private Alert_Repeatable As String = "Category is repeated"

    ''' <summary>
    ''' Set by loadFtpPath: picPath is the HTTP base for picture downloads, and picUser and picPass
    ''' are the credentials given to WebClient.
    ''' </summary>
    Private picPath, picUser, picPass As String
    Private objUser As UserControl
    ''' <summary>
    ''' Win32 call used by ChangeKeyBoard; flag value 1 asks Windows to activate the layout it
    ''' loads.
    ''' </summary>
    Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" _
    (ByVal pwszKLID As String, ByVal flags As Integer) As Integer

    ''' <summary>
    ''' Sets every caption through getMessage. The title depends on Flag, while the cancel button
    ''' gets the same caption in all three modes.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Select Case Flag
            Case "view"
                Me.Text = getMessage("ข้อมูลหมวดหมู่")
                btnCancle.Text = getMessage("ยกเลิก")
            Case "insert"
                Me.Text = getMessage("เพิ่มหมวดหมู่")
                btnCancle.Text = getMessage("ยกเลิก")
            Case "edit"
                Me.Text = getMessage("แก้ไขหมวดหมู่")
                btnCancle.Text = getMessage("ยกเลิก")
        End Select
        grpCateName.Text = getMessage("ชื่อหมวดหมู่")

        lblGrpNameThai.Text = getMessage("ชื่อภาษาไทย")

        lblGroupNameEng.Text = getMessage("ชื่อภาษาอังกฤษ")



        grpCateDetail.Text = getMessage("รายละเอียด")

        btnOK.Text = getMessage("ตกลง")


        Alert_Insert = getMessage("กรุณากรอกชื่อหมวดหมู่ภาษาไทย")
        Alert_Repeatable = getMessage("หมวดหมู่ซ้ำ")

        grpPicture.Text = getMessage("รูปภาพ")
    End Sub

    ''' <summary>
    ''' loadFtpPath runs here, before Load, so picPath is ready before any download starts; it calls
    ''' Close when no parameter row is found.
    ''' </summary>
    Public Sub New(ByVal cate_flag As String, ByVal cate_id As String)
        InitializeComponent()

        Flag = cate_flag

        CateID = cate_id

        loadFtpPath()
    End Sub

    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnCate
        End Get
    End Property

    ''' <summary>
    ''' Local path of the picked picture. It stays empty until a file is chosen, and while empty OK
    ''' skips the upload and edit leaves CATIMG as it is.
    ''' </summary>
    Dim PicfilePath As String = ""

    Private Sub loadFtpPath()

        If Flag = "insert" Then

            PBCatePic.Image = My.Resources.Category
        End If

        strSQL = "select serveraddr, folderpath, picusername, picpassword "
        strSQL &= "from lib_picparameter where parameterid='9' "

        Dim oExecute As New DbExecute
        Dim dt As DataTable = oExecute.GetRows(strSQL)

        ' When the query fails with an error text or returns no rows, the form is closed before
        ' any row is read.
        If dt Is Nothing Then
            Select Case oExecute.GetError
                Case Is <> ""
                    Me.Close()
                    Exit Sub
            End Select
        Else
            If dt.Rows.Count = 0 Then
                Me.Close()
                Exit Sub
            End If
        End If

        ' Only the first row is used if more than one matches.
        Dim dr As DataRow = dt.Rows(0)

        picPath = "http://" & dr("serveraddr").ToString

        If dr("folderpath").ToString <> "" Then picPath &= "/" & dr("folderpath").ToString

        picUser = dr("picusername").ToString
        picPass = dr("picpassword").ToString

        dr = Nothing
    End Sub

    ''' <summary>
    ''' The category group's URL is looked up first because both modes upload under it; each
    ''' database error exits early, so the dialog stays open and ReturnCate stays False.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txtCateNameThai.Text = "" Then
            MessageBox.Show(Alert_Insert, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '------------Check Ftp Group----------------

        Dim ftpPath As String

        strSQL = "select url||'|'||download "
        strSQL &= "from lib_fileurl where groupname=:GroupName "

        Dim oExecute As New DbExecute

        Dim strGroup As String = oExecute.GetResult(strSQL, New SQLParam(":GroupName", "Category", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        ' An empty result with no error text continues with an empty ftpPath; an error text stops
        ' the save before anything is written.
        If strGroup = "" Then
            If oExecute.GetError <> "" Then
                Exit Sub
            End If
        End If

        ftpPath = strGroup.Split("|")(0)

        '----------------------------------------

        Select Case Flag

            Case "edit"
                '--------------- Image upload?
                Dim picFileName As String = ""
                ' The upload name is the category id plus the picked file's extension, so id 17
                ' and photo.png give 17.png.
                If PicfilePath.Trim <> "" AndAlso IO.File.Exists(PicfilePath.Trim) Then
                    Dim ftp As New BelsaVik.FileUploader
                    picFileName = CateID & New IO.FileInfo(PicfilePath).Extension

                    ftp.StartUpload(New BelsaVik.FileUploader.UploadTarget(ftpPath, PicfilePath, "", picFileName, "", "", "", "", ""))
                Else
                End If
                '---------------------------------



                strSQL = "update LIB_AUTHCATEGORY"
                strSQL &= " set CATENAMETHAI = '" & Trim(txtCateNameThai.Text.Replace("'", "''").ToString) & "'"
                strSQL &= " , CATENAMEENG = '" & Trim(txtCateNameEng.Text.Replace("'", "''").ToString) & "' "
                strSQL &= " , CATEDESC = '" & txtDescription.Text.Replace("'", "''").ToString & "'"
                ' CATIMG is set whenever a path was picked, using picFileName from the upload step
                ' above.
                If PicfilePath <> "" Then strSQL &= " , CATIMG = '" & picFileName.Replace("'", "''") & "' "
                strSQL &= " where CATEID = '" & Replace(CateID, "'", "''") & "'"

                oExecute = New DbExecute
                oExecute.Execute(strSQL)
                If oExecute.GetError <> "" Then Exit Sub

            Case "insert"

                strSQL = "select cateid"
                strSQL &= " from LIB_AUTHCATEGORY"
                ' Names are compared in lower case, so "Art" and "art" clash, and a match on
                ' either the Thai or the English name rejects the insert.
                strSQL &= " where (lower(CATENAMETHAI) = '" & Trim(txtCateNameThai.Text.ToLower.Replace("'", "''")) & "'"
                strSQL &= " or lower(CATENAMEENG) = '" & Trim(txtCateNameEng.Text.ToLower.Replace("'", "''")) & "') "
                ' A new category has no id yet, and '' is NULL, which no row would pass.
                If CateID <> "" Then strSQL &= " and CATEID <> '" & Replace(CateID, "'", "''") & "'"

                dt = oExecute.GetRows(strSQL)

                If dt.Rows.Count > 0 Then
                    MessageBox.Show(Alert_Repeatable, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' No CATEID is supplied here; new rows get CATESTATUS '1', and the id is read back
                ' below.
                strSQL = "insert into LIB_AUTHCATEGORY(CATENAMETHAI, CATENAMEENG, CATEDESC, CATESTATUS)"
                strSQL &= " values('" & Trim(txtCateNameThai.Text.Replace("'", "''").ToString) & "', "
                strSQL &= " '" & Trim(txtCateNameEng.Text.Replace("'", "''").ToString) & "', "
                strSQL &= " '" & Trim(txtDescription.Text.Replace("'", "''").ToString) & "', "
                strSQL &= " '1')"

                '-----------------
                oExecute.Execute(strSQL)
                If oExecute.GetError <> "" Then Exit Sub

                ' The new id is taken as the largest CATEID with this Thai name. The duplicate
                ' check above is what keeps that name unique.
                strSQL = "select max(cateid) from lib_authcategory"
                strSQL &= " where CATENAMETHAI = :name"
                CateID = oExecute.GetResult(strSQL, New SQLParam(":name", Trim(txtCateNameThai.Text)))
                '-----------------------------

                '--------------- Image upload?
                Dim picFileName As String = ""
                If PicfilePath.Trim <> "" AndAlso IO.File.Exists(PicfilePath.Trim) Then
                    Dim ftp As New BelsaVik.FileUploader
                    picFileName = CateID & New IO.FileInfo(PicfilePath).Extension

                    ftp.StartUpload(New BelsaVik.FileUploader.UploadTarget(ftpPath, PicfilePath, "", picFileName, "", "", "", "", ""))
                Else
                End If
                '---------------------------------

                '-----------------------------

                strSQL = "update lib_authcategory"
                ' This runs whether or not a picture was picked, writing picFileName as it stands.
                strSQL &= " set catimg = '" & picFileName.Replace("'", "''") & "'"
                strSQL &= " where cateid = '" & Replace(CateID, "'", "''") & "'"

                Dim oExecute1 As New DbExecute
                oExecute1.Execute(strSQL)
                If oExecute1.GetError <> "" Then Exit Sub

                '----------------------------
        End Select

        ' Reached only if no step above exited. Setting DialogResult closes a modal dialog and
        ' lets the caller read ReturnStatus.
        ReturnCate = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread with the URL built in Load and reads the whole picture into memory.
    ''' Any exception leaves e.Result as Nothing, which RunWorkerCompleted turns into the default
    ''' picture.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim url As String = e.Argument.ToString

        Try
            Dim wc As New System.Net.WebClient
            wc.Credentials = New NetworkCredential(picUser, picPass)

            e.Result = New IO.MemoryStream(wc.DownloadData(url))
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs back on the UI thread. The default picture is shown when nothing was downloaded, in
    ''' insert mode, or when the bytes are not a readable image.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If e.Result Is Nothing Then
            PBCatePic.Image = My.Resources.Category
        Else
            If Flag = "insert" Then
                PBCatePic.Image = My.Resources.Category
            Else
                Try
                    PBCatePic.Image = Image.FromStream(e.Result)
                Catch ex As Exception
                    PBCatePic.Image = My.Resources.Category
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uploads the picked file straight to picPath through WebClient, using the same
    ''' id-plus-extension name as OK, and does not touch the database.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim picFileName As String = ""
        If PicfilePath.Trim <> "" AndAlso IO.File.Exists(PicfilePath.Trim) Then
            picFileName = CateID & New IO.FileInfo(PicfilePath).Extension

            Dim ww As New System.Net.WebClient
            ww.Credentials = New NetworkCredential(picUser, picPass)
            ww.UploadFile(picPath & "/" & picFileName, PicfilePath)
        Else

        End If


    End Sub

    Private Sub btnOpenFile_Click(sender As Object, e As EventArgs) Handles btnOpenFile.Click
        Dim opf As New OpenFileDialog
        ' Five label/pattern pairs separated by pipes, one for each accepted picture type.
        opf.Filter = "(JPEG Files)*.jpg|*.jpg|(JPEG Files)*.jpeg|*.jpeg|(BMP Files)*.bmp| *.bmp|(GIF FILE)*.gif|*.gif|(PNG Files)*.png|*.png"
        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The picture is copied so the file is not kept open. PicfilePath is the file
            ' that gets uploaded on OK.
            ShowPickedPicture(opf.FileName)
            PicfilePath = opf.FileName
        End If
    End Sub

    ''' <summary>
    ''' The previous image is disposed only after the box has been given the new one, so the box
    ''' never shows a disposed image; if there was no previous image, nothing is disposed.
    ''' </summary>
    Private Sub ShowPickedPicture(ByVal fileName As String)
        Dim oldImg As Image = PBCatePic.Image
        Using src As Image = System.Drawing.Bitmap.FromFile(fileName)
            PBCatePic.Image = New System.Drawing.Bitmap(src)
        End Using
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the picture opens the same picker as btnOpenFile.
    ''' </summary>
    Private Sub PBCatePic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCatePic.Click
        Dim opf As New OpenFileDialog
        opf.Filter = "(JPEG Files)*.jpg|*.jpg|(JPEG Files)*.jpeg|*.jpeg|(BMP Files)*.bmp| *.bmp|(GIF FILE)*.gif|*.gif|(PNG Files)*.png|*.png"
        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowPickedPicture(opf.FileName)
            PicfilePath = opf.FileName
        End If
    End Sub

    Private Sub FrmManageCate_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Select Case Flag
            Case "view"
                txtCateNameEng.ReadOnly = True
                txtCateNameThai.ReadOnly = True
                txtDescription.ReadOnly = True

                btnOK.Visible = False

                strSQL = "select CATENAMETHAI, CATENAMEENG, CATEDESC,CATIMG"
                strSQL &= " from LIB_AUTHCATEGORY"
                strSQL &= " where CATEID = '" & Replace(CateID, "'", "''") & "'"

                Dim oExecute As New DbExecute
                dt = oExecute.GetRows(strSQL)

                ' Only the first row is read; CateName and CateDetail keep copies of the loaded
                ' name and description.
                CateName = dt.Rows(0)("CATENAMETHAI").ToString
                CateDetail = dt.Rows(0)("CATEDESC").ToString

                txtCateNameThai.Text = dt.Rows(0)("CATENAMETHAI").ToString
                txtCateNameEng.Text = dt.Rows(0)("CATENAMEENG").ToString
                txtDescription.Text = dt.Rows(0)("CATEDESC").ToString
                CateImg = dt.Rows(0)("CATIMG").ToString
                loadFtpPath()
                ' The loading image stays until RunWorkerCompleted replaces it.
                PBCatePic.Image = My.Resources.loading
                BackgroundWorker1.RunWorkerAsync(picPath & "/" & CateImg)
            Case "insert"

            Case "edit"

                strSQL = "select CATENAMETHAI, CATENAMEENG, CATEDESC,CATIMG"
                strSQL &= " from LIB_AUTHCATEGORY"
                strSQL &= " where CATEID = '" & Replace(CateID, "'", "''") & "'"

                Dim oExecute As New DbExecute
                dt = oExecute.GetRows(strSQL)

                CateName = dt.Rows(0)("CATENAMETHAI").ToString
                CateDetail = dt.Rows(0)("CATEDESC").ToString

                txtCateNameThai.Text = dt.Rows(0)("CATENAMETHAI").ToString
                txtCateNameEng.Text = dt.Rows(0)("CATENAMEENG").ToString
                txtDescription.Text = dt.Rows(0)("CATEDESC").ToString
                CateImg = dt.Rows(0)("CATIMG").ToString
                loadFtpPath()

                PBCatePic.Image = My.Resources.loading
                BackgroundWorker1.RunWorkerAsync(picPath & "/" & CateImg)
        End Select

        ' Runs after the mode setup and sets only captions and alert texts.
        Refresh()
    End Sub

    ''' <summary>
    ''' The English name box passes 0 and the Thai name box passes 1, so the keyboard layout follows
    ''' the field being typed in.
    ''' </summary>
    Private Sub txtENGotFocus(sender As Object, e As EventArgs) Handles txtCateNameEng.GotFocus

        ChangeKeyBoard(0)

    End Sub

    ''' <summary>
    ''' Maps 1 and 0 to two fixed layout id strings and loads the chosen one; any other value loads
    ''' nothing.
    ''' </summary>
    Public Sub ChangeKeyBoard(PressKey As Integer)
        Dim _langID As String
        Dim _main As Integer
        If PressKey = 1 Then
            _langID = "0000041e"
            _main = LoadKeyboardLayout(_langID, 1)
        Else
            If PressKey = 0 Then
                _langID = "00000409"
                _main = LoadKeyboardLayout(_langID, 1)
            End If
        End If
    End Sub

    Private Sub txtCateNameThai_GotFocus(sender As Object, e As EventArgs) Handles txtCateNameThai.GotFocus

        ChangeKeyBoard(1)
    End Sub
End Class
