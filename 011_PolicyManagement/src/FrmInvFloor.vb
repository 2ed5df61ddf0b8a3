' Runs a Windows Forms dialog that adds or edits a floor record belonging to a location, with an
' optional plan picture. The constructor reads the upload and download base paths, shows the
' location name and, when a floor id is given, loads that floor's fields and builds the map URL
' that the browser control opens once the form is shown. Saving checks the name, rejects a
' duplicate active name at the same location, then inserts or updates inside one transaction, and
' finally uploads a chosen local picture and records its stored name. The fields _floorid,
' picPath, dwnPath and mapfloor carry state between these steps.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Validation
Imports ODP = Oracle.ManagedDataAccess.Client

Public Class FrmInvFloor
    Inherits _inheritForm

    ''' <summary>
    ''' Opens the form for a new floor: the empty floor id makes a later save insert rather than
    ''' update.
    ''' </summary>
    Public Sub New(ByVal locationid As String)
        Me.New(locationid, "")
    End Sub

    Public Sub New(ByVal locationid As String, floorid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _locationid = locationid
        _floorid = floorid
        ' setUrlPath must run before loadFloor, because loadFloor builds mapfloor from dwnPath; in
        ' the other order the map URL would begin with just "/".
        setUrlPath()
        loadLocation(locationid)
        If floorid <> "" Then loadFloor(floorid)
    End Sub

    Const formID As Integer = 2
    ''' <summary>
    ''' _floorid stays empty for a new floor until the insert returns the generated id; updateFloor
    ''' uses its emptiness to choose between insert and update.
    ''' </summary>
    Private _locationid As String = "", _floorid As String = ""
    ''' <summary>
    ''' picPath is the upload target and dwnPath the download base, both filled by setUrlPath;
    ''' mapfloor is the full download URL of the loaded floor's picture and stays empty when no
    ''' floor was loaded.
    ''' </summary>
    Private strSQL As String = "", mapfloor As String = "", picPath As String = "", dwnPath As String = ""

    ''' <summary>
    ''' Shows the Thai location name, falling back to the English one through nvl. An empty result
    ''' counts as an error only when GetError reports text; the form then closes from its Shown
    ''' event, after it has been displayed.
    ''' </summary>
    Private Sub loadLocation(ByVal locationid As String)
        Dim dbExec As DbExecute

        strSQL = "select nvl(locationnamethai, locationnameeng) locationname "
        strSQL &= "from lib_location where locationid=:locationid "
        dbExec = New DbExecute
        Dim locationName As String = dbExec.GetResult(strSQL, _
                New SQLParam(":locationid", locationid, ODP.OracleDbType.Varchar2, 100))
        If locationName = "" Then
            Dim strError As String = dbExec.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, 1) & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AddHandler Me.Shown, Sub(s As Object, ev As EventArgs) Me.Close()
            End If
        End If
        ' When the location is not found and no error is reported, the box is simply left empty.
        txtLocation.Text = locationName
    End Sub

    ''' <summary>
    ''' Fills the text boxes from the first matching row. A query error or an empty result shows a
    ''' warning and leaves the fields and mapfloor unchanged.
    ''' </summary>
    Private Sub loadFloor(ByVal floorid As String)
        Dim rows As DataTable
        Dim dbExec As DbExecute
        Dim strError As String

        strSQL = "select floorname, description, picturepath, buildingname, zone "
        strSQL &= "from lib_invfloor where floorid=:floorid "
        dbExec = New DbExecute
        rows = dbExec.GetRows(strSQL, _
            New SQLParam(":floorid", floorid, ODP.OracleDbType.Varchar2, 100))
        If rows Is Nothing Then
            strError = dbExec.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, 1) & vbCrLf & strError, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf rows.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, 2) & vbCrLf & getMessage("ไม่พบข้อมูลชั้น"), "", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        With rows.Rows(0)
            txtName.Text = .Item("floorname").ToString
            txtDetail.Text = .Item("description").ToString
            txtPicPath.Text = .Item("picturepath").ToString
            txtBuilding.Text = .Item("buildingname").ToString
            txtZone.Text = .Item("zone").ToString
            ' Builds the picture's download URL, e.g. dwnPath "D" and picturepath "F7.png" give
            ' "D/F7.png".
            mapfloor = dwnPath & "/" & .Item("picturepath").ToString
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the name check, the duplicate check and the database write all
    ''' succeed and starting the upload raises no exception; the upload's own outcome arrives later
    ''' in its callback and does not change the return value.
    ''' </summary>
    Private Function updateFloor(ByVal floorname As String, _
                                 ByVal description As String, _
                                 ByVal picture As String, _
                                 ByVal building As String, ByVal zone As String) As Boolean
        Dim dbExec As DbExecute
        Dim count As Integer
        Dim strError As String = ""

        ' A name of only spaces counts as empty, but the name saved afterwards is the untrimmed
        ' text.
        If floorname.Trim = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 1) & vbCrLf & _
                            getMessage("กรุณากรอกชื่อพื้นที่"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Counts active floors (floorstatus=1) at the same location with the same name, excluding
        ' the floor being edited.
        strSQL = "select count(floorname) from lib_invfloor where locationid=:locationid "
        strSQL &= "and floorname=:floorname and floorid<>:floorid and floorstatus=1 "
        dbExec = New DbExecute
        count = dbExec.ExecuteScalar(strSQL, _
                        New SQLParam(":locationid", _locationid, ODP.OracleDbType.Varchar2, 100), _
                        New SQLParam(":floorname", floorname, ODP.OracleDbType.Varchar2, 100), _
                        New SQLParam(":floorid", IIf(_floorid = "", "0", _floorid), ODP.OracleDbType.Varchar2, 100))
        ' A count of zero also comes back when the query fails, so GetError decides between a
        ' failure and a unique name.
        If count = 0 Then
            strError = dbExec.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 2) & vbCrLf & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 3) & vbCrLf & _
                            getMessage("ชื่อพื้นที่ ""{0}"" ไม่สามารถซ้ำได้", floorname), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The insert or update runs on the DbExecute connection inside an explicit transaction,
        ' committed only after the statement succeeds and rolled back on any exception.
        If dbExec.OpenConn(Nothing) = True Then
            Dim cmdExec As Oracle.ManagedDataAccess.Client.OracleCommand
            Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction
            cmdExec = dbExec.Conn.CreateCommand
            tran = dbExec.Conn.BeginTransaction
            cmdExec.Transaction = tran
            Try
                If _floorid = "" Then
                    strSQL = "insert into lib_invfloor(floorid, floorname, description, locationid, buildingname, zone) "
                    ' The new id is one more than the current maximum, or 1 on an empty table,
                    ' since nvl turns the null maximum into 0.
                    strSQL &= "values((select nvl(max(floorid),0)+1 from lib_invfloor), :floorname, :description, :locationid, :buildingname, :zone) "
                    strSQL &= "returning floorid into :floorid"

                    cmdExec.CommandText = strSQL
                    cmdExec.Parameters.Clear()
                    cmdExec.Parameters.Add(":floorname", floorname)
                    cmdExec.Parameters.Add(":description", description)
                    cmdExec.Parameters.Add(":locationid", _locationid)
                    cmdExec.Parameters.Add(":buildingname", building)
                    cmdExec.Parameters.Add(":zone", zone)
                    ' The returning clause fills this output parameter, which is read back into
                    ' _floorid so the picture name uses the new id and a second save on the same
                    ' form updates instead of inserting again.
                    cmdExec.Parameters.Add(":floorid", ODP.OracleDbType.Int32, ParameterDirection.ReturnValue)
                    cmdExec.ExecuteNonQuery()

                    _floorid = cmdExec.Parameters(":floorid").Value.ToString
                Else
                    strSQL = "update lib_invfloor set floorname=:floorname, description=:description, buildingname=:buildingname, zone=:zone "
                    strSQL &= "where floorid=:floorid "

                    cmdExec.CommandText = strSQL
                    cmdExec.Parameters.Clear()
                    cmdExec.Parameters.Add(":floorname", floorname)
                    cmdExec.Parameters.Add(":description", description)
                    cmdExec.Parameters.Add(":buildingname", building)
                    cmdExec.Parameters.Add(":zone", zone)
                    cmdExec.Parameters.Add(":floorid", _floorid)
                    cmdExec.ExecuteNonQuery()
                End If

                tran.Commit()
            Catch ex As Exception
                strError = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 4) & vbCrLf & strError, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' After a rollback strError is non-empty, so the check below returns False before
                ' any upload.
                tran.Rollback()
            Finally
                ' The connection is closed whether the write committed or failed.
                dbExec.CloseConn(Nothing)
            End Try
        Else
            strError = dbExec.GetError
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 5) & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Stops after a failed write so no picture is uploaded for a row that was not saved.
        If strError <> "" Then Return False

        Try
            ' Only a path to an existing local file starts an upload; a stored name loaded from
            ' the database, such as "F7.png", is not a local file and is left as it is.
            If picture.Trim <> "" AndAlso IO.File.Exists(picture.Trim) Then
                ' The stored name is "F" plus the floor id plus the original extension, e.g. id 7
                ' and "C:\plans\a.jpg" give "F7.jpg".
                Dim fName As String = "F" & _floorid & IO.Path.GetExtension(picture)
                Cursor = Cursors.WaitCursor
                Dim uploader As New FileUploader
                AddHandler uploader.UploadFileCompleted, _
                    Sub(success As Boolean, message As String)
                        If success Then
                            strSQL = "update lib_invfloor set picturepath=:picturepath where floorid=:floorid "
                            dbExec.Execute(strSQL, _
                                New SQLParam(":picturepath", fName, ODP.OracleDbType.Varchar2, 100), _
                                New SQLParam(":floorid", _floorid, ODP.OracleDbType.Varchar2, 100))
                            Dim updError As String = dbExec.GetError
                            If updError <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 6) & vbCrLf & updError, "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        Else
                            MessageBox.Show(getMessage("ไม่สามารถอัพโหลดไฟล์ ""{0}"" ได้", message), "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Cursor = Cursors.Default
                    End Sub
                ' Sends the local file to picPath under the name fName.
                uploader.StartUpload(New FileUploader.UploadTarget(picPath, picture, "", fName, "", "", "", "", ""))
            End If
        Catch ex As Exception
            strError = ex.Message
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 6) & vbCrLf & strError, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' True when neither the write nor starting the upload set an error.
        Return strError = ""
    End Function

    ''' <summary>
    ''' Reads the "Inventory" row as url and download joined by "|", then splits it, e.g. "U|D"
    ''' gives picPath "U" and dwnPath "D"; if the query finds nothing, both stay empty.
    ''' </summary>
    Private Sub setUrlPath()
        Dim strError As String
        Dim result As String
        Dim dbExec As DbExecute
        Dim sql As String

        sql = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        dbExec = New DbExecute
        result = dbExec.GetResult(sql, New SQLParam(":GroupName", "Inventory", ODP.OracleDbType.Varchar2, 100))
        If result = "" Then
            strError = dbExec.GetError()
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, 1) & vbCrLf & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            picPath = result.Split("|"c)(0)
            dwnPath = result.Split("|"c)(1)
        End If
    End Sub

    Private Sub btnPicPath_Click(sender As Object, e As EventArgs) Handles btnPicPath.Click
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPicPath.Text = dlgOpen.FileName
            ' Previews the chosen file at once; spaces become %20 so the file URL stays valid.
            wbsPlan.Navigate("file:///" & dlgOpen.FileName.Replace(" ", "%20"))
        End If
    End Sub

    ''' <summary>
    ''' When the page contains an image, the document is rewritten with the HTML from
    ''' ImageOnBrowser.GenWebDocImage for the first image at the control's size. A non-file page
    ''' without images, such as an unavailable remote picture, is replaced with the bundled
    ''' NoImageBook.png, while a local file without images is left alone.
    ''' </summary>
    Private Sub wbsCover_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbsPlan.DocumentCompleted
        If wbsPlan.Document.Body.InnerHtml Is Nothing Then Exit Sub
        If Not wbsPlan.Document.Images Is Nothing AndAlso wbsPlan.Document.Images.Count > 0 Then         'Has image
            wbsPlan.Document.Write(ImageOnBrowser.GenWebDocImage(wbsPlan.Document.Images.Item(0), wbsPlan.Size, "", False))
        ElseIf Not e.Url.IsFile Then                                                                    'Has no image
            wbsPlan.Navigate("file:///" & My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png")
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        ' The dialog closes with OK only when the save reports success; otherwise it stays open
        ' with the entered values.
        Dim result = updateFloor(txtName.Text, txtDetail.Text, txtPicPath.Text, txtBuilding.Text, txtZone.Text)
        If result = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmInvFloor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Appending the current ticks makes each URL unique, so the browser fetches the picture
        ' again rather than showing a cached copy.
        If mapfloor <> "" Then wbsPlan.Navigate(mapfloor & "?r=" & Now.Ticks.ToString())
    End Sub
End Class
