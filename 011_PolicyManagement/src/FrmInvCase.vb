' Dialog for creating or editing one bookcase record on an inventory floor and marking its
' position on the floor map image. The constructor reads the upload and download URLs and the
' marker settings, fills the item class, collection and language lists, and loads the floor. When
' a case id is given it also loads that case. The Shown event then downloads the case map, or the
' floor map if the case has none. Mouse clicks on the picture box collect points into pointList
' and draw them into the image, either as a connected path closed by a right click or as separate
' marker images. On OK, updateCase validates the name and writes the case, a history row and the
' point rows in one Oracle transaction, then uploads the drawn image and stores its file name as
' the case's mappath.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class FrmInvCase

    Private Const formID As Integer = 3 '--> Frm ID
    Private _floorid As String = "" '--> รับ parameter floorid จาก Form อื่น
    ''' <summary>
    ''' Empty means a new case. updateCase replaces it with the id returned by the insert and puts
    ''' the old value back if the transaction fails.
    ''' </summary>
    Private _caseid As String = "" '--> รับ parameter caseid จาก Form อื่น

    ''' <summary>
    ''' Shared by every query method and by the upload completion handler, so each one overwrites it
    ''' before use.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Floor map file name from lib_invfloor.picturepath. Its extension is also used for the saved
    ''' case image.
    ''' </summary>
    Private floorMap As String = ""
    ''' <summary>
    ''' The case's saved mappath. When it is not blank, Shown downloads it instead of the floor map.
    ''' </summary>
    Private caseMap As String = ""
    ''' <summary>
    ''' Upload base (first part of the lib_fileurl value) and download base (second part), set by
    ''' setUrlPath. Both stay empty if no row is found.
    ''' </summary>
    Private picPath As String = ""
    Private dwnPath As String = ""

    ''' <summary>
    ''' Path joins clicks with lines and ends on a right click, while Point stamps the marker image
    ''' at every click. The caseposition parameter can override this default.
    ''' </summary>
    Private casepos As CasePosition = CasePosition.Path
    Private casecolor As Color = Color.Red
    Private caseimage As Image = My.Resources.mappoint

    ''' <summary>
    ''' Built from caseimage only in Point mode, and reapplied by Clear Map.
    ''' </summary>
    Private caseCursor As Cursor

    ''' <summary>
    ''' Screen coordinates of the rubber-band line. (0,0) in scrPoint1 means no line is in progress.
    ''' </summary>
    Private scrPoint1, scrPoint2 As Point
    ''' <summary>
    ''' Image coordinates of the last fixed point and of the segment end that the next click draws
    ''' permanently.
    ''' </summary>
    Private ptbPoint1, ptbPoint2 As Point
    ''' <summary>
    ''' Points in click order, saved as lib_invbookcasepath rows numbered from 1.
    ''' </summary>
    Private pointList As New List(Of Point)
    ''' <summary>
    ''' Set by a right click in Path mode. It blocks further clicks and moves until Clear Map resets
    ''' it.
    ''' </summary>
    Private endDraw As Boolean = False

    ''' <summary>
    ''' Opens the form for a new case on the given floor.
    ''' </summary>
    Public Sub New(ByVal floorid As String)
        Me.New(floorid, "")
    End Sub

    ''' <summary>
    ''' Order matters here. URLs and marker settings come first, and item classes are loaded before
    ''' the case so loadCase can select its class and collection.
    ''' </summary>
    Public Sub New(ByVal floorid As String, ByVal caseid As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _floorid = floorid
        _caseid = caseid

        'setup url path
        setUrlPath()

        'setup default parameter
        loadCaseParameter()

        loadItemClass()
        loadLanguage()
        loadFloor(floorid)
        If caseid <> "" Then
            loadCase(caseid)
        End If
    End Sub

    '#Comment001 load data to cmbItemClass
    Private Sub loadItemClass()
        ' Lists only classes that have at least one item in lib_item.
        strSQL = "select distinct a.itemclassid, a.itemclassname from lib_itemclass a, lib_item b "
        strSQL &= "where a.itemclassid=b.itemclassid order by a.itemclassname"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        cmbItemClass.DisplayMember = "itemclassname"
        cmbItemClass.ValueMember = "itemclassid"
        ' Binding the DataSource raises SelectedIndexChanged, which runs loadCollection for the
        ' first class, so the collection list is filled as a side effect.
        cmbItemClass.DataSource = dt
    End Sub

    '#Comment-002 load data to cmbLanguage
    Private Sub loadLanguage()
        ' Lists only languages used in lib_bibinfo, shown as the code followed by the English
        ' name.
        strSQL = "select distinct langcode, lang||' - '||langnameeng langname from lib_bibinfo, lib_language "
        strSQL &= "where lang=langcode order by langcode "

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' A leading "all" row with value -1 is inserted before binding, so it becomes index 0,
        ' which loadCase falls back to when the saved language is not in the list.
        Dim nDr As DataRow = dt.NewRow
        nDr("langcode") = "-1"
        nDr("langname") = "ทั้งหมด"
        dt.Rows.InsertAt(nDr, 0)

        cmbLanguage.DisplayMember = "langname"
        cmbLanguage.ValueMember = "langcode"
        cmbLanguage.DataSource = dt
    End Sub


    '#Comment002 load data to cmbCollection
    Private Sub loadCollection(ByVal itemclassid As String)
        ' Restricts collections to those holding items of the given class.
        strSQL = "select distinct a.collectionid, a.collectionname from lib_collection a, lib_item b "
        strSQL &= "where a.collectionid=b.collectionid and b.itemclassid=:itemclassid order by a.collectionname"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL _
                                         , New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        cmbCollection.DisplayMember = "collectionname"
        cmbCollection.ValueMember = "collectionid"
        cmbCollection.DataSource = dt
        ' Disabled when the class has no collections, leaving nothing to choose.
        cmbCollection.Enabled = (dt.Rows.Count > 0)
    End Sub


    '#Comment003 load data ชั้นจัดเก็บ และ mappath
    Private Sub loadFloor(ByVal floorid As String)
        ' nvl prefers the Thai location name and falls back to the English one when it is null.
        strSQL = "select nvl(a.locationnamethai, a.locationnameeng) locationname, b.floorname, b.picturepath "
        strSQL &= "from lib_location a, lib_invfloor b where a.locationid=b.locationid and b.floorid=:floorid "

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL _
                                         , New Database.SQLParam(":floorid", floorid, OracleDbType.Varchar2, 100))
        ' A query error or an unknown floor exits before dt.Rows(0) is read, so the text boxes and
        ' floorMap stay empty, Shown downloads nothing and Clear Map does nothing.
        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        With dt.Rows(0)
            txtLocation.Text = .Item("locationname").ToString
            txtFloor.Text = .Item("floorname").ToString
            floorMap = .Item("picturepath").ToString
        End With
    End Sub


    '#Comment004 แสดงข้อมูลตู้หนังสือรายการนั้นๆ
    Private Sub loadCase(ByVal caseid As String)
        ' The left join keeps a case that has no shelves: max(shelfrow) is then null, so maxrow
        ' and maxcol become 0+1 = 1. With shelves in rows 0 to 2, maxrow is 2+1 = 3.
        strSQL = "select invbcname, collectionid, itemclassid, mappath, caserow, casecol, language "
        strSQL &= ", nvl(max(shelfrow),0)+1 maxrow, nvl(max(shelfcol),0)+1 maxcol "
        strSQL &= "from lib_invbookcase a left join lib_invbookshelf b on a.invbcid=b.invbcid "
        strSQL &= "where a.invbcid=:invbcid "
        strSQL &= "group by invbcname, collectionid, itemclassid, mappath, caserow, casecol, language "

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL _
                                         , New Database.SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))

        If dt Is Nothing Then
            Dim errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "2") & vbCrLf & getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'ถ้าหากกรณี บันทึกข้อมูลครั้งแรก หรือ ผู้ใช้กำหนดจำนวนแถว หรือ ลำดับคอลัมน์ มากกว่าค่าที่เคยบันทึกไว้ ให้กำหนดค่าต่ำสุดเป็น Max จากข้อมูลล่าสุด
        With dt.Rows(0)
            txtCase.Text = .Item("invbcname").ToString
            ' Setting the class raises SelectedIndexChanged and reloads cmbCollection for that
            ' class, which has to happen before the collection is selected below. A value missing
            ' from a list leaves SelectedValue Nothing, and the list falls back to its first
            ' entry.
            cmbItemClass.SelectedValue = .Item("itemclassid").ToString
            If cmbItemClass.SelectedValue Is Nothing Then cmbItemClass.SelectedIndex = 0
            cmbCollection.SelectedValue = .Item("collectionid").ToString
            If cmbCollection.SelectedValue Is Nothing Then cmbCollection.SelectedIndex = 0
            cmbLanguage.SelectedValue = .Item("language").ToString
            If cmbLanguage.SelectedValue Is Nothing Then cmbLanguage.SelectedIndex = 0

            ' The minimum keeps the counts from going below existing shelves. For example, a saved
            ' caserow of 2 with maxrow 3 shows 3 and cannot be lowered.
            nudCol.Minimum = CInt(.Item("maxcol"))
            nudCol.Value = Math.Max(CInt(.Item("casecol")), CInt(.Item("maxcol")))
            nudRow.Minimum = CInt(.Item("maxrow"))
            nudRow.Value = Math.Max(CInt(.Item("caserow")), CInt(.Item("maxrow")))
            caseMap = .Item("mappath").ToString
        End With
    End Sub


    '#Comment005 สร้างข้อมูล, แก้ไขข้อมูล
    Private Function updateCase(ByVal casename As String _
                                , ByVal itemclassid As String _
                                , ByVal collectionid As String _
                                , ByVal language As String _
                                , ByVal caserow As Integer _
                                , ByVal casecol As Integer) As Boolean
        ' Returns True only when the database save succeeded and the map image, if any, was saved
        ' and handed to the uploader without an exception. Each failure is reported in a message
        ' box with a code of the form 01.3.7.n.
        Dim errMsg As String = ""
        Dim db As Database.DbExecute

        '===== check data =====
        If casename.Trim = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") & vbCrLf _
                            & getMessage("กรุณากรอกชื่อตู้หนังสือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            ' Counts other active cases on the same floor with this name. For a new case, a single
            ' space is bound as invbcid because _caseid is empty. Generated ids are trimmed
            ' digits, so no existing case is excluded from the count.
            strSQL = "select count(invbcname) from lib_invbookcase where floorid=:floorid and invbcname=:invbcname and invbcid<>:invbcid and invbcstatus=1 "

            db = New Database.DbExecute
            Dim Ret As Integer = db.ExecuteScalar(strSQL _
                                               , New Database.SQLParam(":floorid", _floorid, OracleDbType.Varchar2, 100) _
                                               , New Database.SQLParam(":invbcname", casename, OracleDbType.Varchar2, 100) _
                                               , New Database.SQLParam(":invbcid", If(_caseid = "", " ", _caseid), OracleDbType.Varchar2, 100))
            ' A zero count is accepted only after GetError shows the query itself did not fail.
            If Ret = 0 Then
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "3") & vbCrLf _
                                & getMessage("ชื่อตู้หนังสือ ""{0}"" ไม่สามารถซ้ำได้", {casename}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        '=====update data=====
        If db.OpenConn(Nothing) = True Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = trans
            ' Kept so a rollback can restore the form to its state before an insert assigned a new
            ' id.
            Dim oldCaseid As String = _caseid

            Try

                If _caseid = "" Then  '--- insert
                    strSQL = "insert into lib_invbookcase(invbcid, invbcname, floorid, collectionid, itemclassid, caserow, casecol, language) "
                    ' The new id is the highest existing id plus one, zero-padded. A max of '0041'
                    ' gives to_char(42,'0000') = ' 0042' with a leading sign space, which is
                    ' trimmed to '0042'. The id is read back through RETURNING into the
                    ' four-character output parameter.
                    strSQL &= "values((select trim(to_char(to_number(nvl(max(invbcid),0))+1,'0000')) from lib_invbookcase) "
                    strSQL &= ", :invbcname, :floorid, :collectionid, :itemclassid, :caserow, :casecol, :language) "
                    strSQL &= "returning invbcid into :invbcid "

                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":invbcname", casename)
                    cmd.Parameters.Add(":floorid", _floorid)
                    cmd.Parameters.Add(":collectionid", collectionid)
                    cmd.Parameters.Add(":itemclassid", itemclassid)
                    cmd.Parameters.Add(":caserow", caserow)
                    cmd.Parameters.Add(":casecol", casecol)
                    cmd.Parameters.Add(":language", language)
                    cmd.Parameters.Add(":invbcid", OracleDbType.Varchar2, 4, Nothing, ParameterDirection.ReturnValue)
                    cmd.ExecuteNonQuery()
                    ' From here on _caseid holds the new id, so the history row, the path rows and
                    ' the uploaded file name all use it.
                    _caseid = cmd.Parameters(":invbcid").Value.ToString

                    'เพิ่มข้อมูล histoty
                    strSQL = "insert into lib_invbchistory(invbcid, actid, officerid) "
                    strSQL &= "values(:invbcid, :actid, :officerid)"

                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":invbcid", _caseid)
                    ' actid 1 records a creation; the update branch writes 2.
                    cmd.Parameters.Add(":actid", "1")
                    cmd.Parameters.Add(":officerid", Member.Users.UserID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                Else  '--- update
                    strSQL = "update lib_invbookcase set invbcname=:invbcname, collectionid=:collectionid "
                    strSQL &= ", itemclassid=:itemclassid, caserow=:caserow, casecol=:casecol, language=:language "
                    strSQL &= "where invbcid=:invbcid "

                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":invbcname", casename)
                    cmd.Parameters.Add(":collectionid", collectionid)
                    cmd.Parameters.Add(":itemclassid", itemclassid)
                    cmd.Parameters.Add(":caserow", caserow)
                    cmd.Parameters.Add(":casecol", casecol)
                    cmd.Parameters.Add(":language", language)
                    cmd.Parameters.Add(":invbcid", _caseid)
                    cmd.ExecuteNonQuery()

                    'เพิ่มข้อมูล histoty
                    strSQL = "insert into lib_invbchistory(invbcid, actid, officerid) "
                    strSQL &= "values(:invbcid, :actid, :officerid)"

                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":invbcid", _caseid)
                    cmd.Parameters.Add(":actid", "2")
                    cmd.Parameters.Add(":officerid", Member.Users.UserID)
                    cmd.ExecuteNonQuery()

                End If

                'เคลียร์ค่าเดิมออก
                strSQL = "delete from lib_invbookcasepath where invbcid=:invbcid "
                ' Path rows are replaced, not merged. Old rows are deleted and pointList is
                ' written again, so an empty list leaves the case with no path rows.
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":invbcid", _caseid)
                cmd.ExecuteNonQuery()

                'insert ค่าใหม่
                For ctr As Integer = 0 To pointList.Count - 1
                    strSQL = "insert into lib_invbookcasepath(invbcid, pointno, pointx, pointy) "
                    strSQL &= "values(:invbcid, :pointno, :pointx, :pointy)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":invbcid", _caseid)
                    ' pointno is 1-based, so the first click is stored as 1.
                    cmd.Parameters.Add(":pointno", ctr + 1)
                    cmd.Parameters.Add(":pointx", pointList(ctr).X)
                    cmd.Parameters.Add(":pointy", pointList(ctr).Y)
                    cmd.ExecuteNonQuery()
                Next

                trans.Commit()
            Catch ex As Exception
                errMsg = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "4") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                ' Rolling back discards the case, history and path rows together. errMsg stays
                ' set, so the function returns False below.
                trans.Rollback()
                _caseid = oldCaseid
            Finally
                db.CloseConn(Nothing)
            End Try
        Else
            errMsg = db.GetError
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "5") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If errMsg <> "" Then
            Return False
        Else
            ' The picture box holds the map with the clicks drawn into it, so saving it captures
            ' the marked position.
            If ptbMap.Image IsNot Nothing Then
                Try
                    ' Written beside the executable as ctmp plus the floor map's extension. Any
                    ' earlier copy is deleted first so Save does not meet an existing file.
                    Dim tmpFile As String = My.Application.Info.DirectoryPath & "/ctmp" & System.IO.Path.GetExtension(floorMap)
                    If System.IO.File.Exists(tmpFile) = True Then
                        System.IO.File.Delete(tmpFile)
                    End If

                    ptbMap.Image.Save(tmpFile)
                    If System.IO.File.Exists(tmpFile) = True Then
                        ' The uploaded name is C, then the case id, then the floor map extension.
                        ' Case 0042 on a .png floor map gives C0042.png.
                        Dim filename = "C" & _caseid & System.IO.Path.GetExtension(floorMap)

                        Cursor = Cursors.WaitCursor
                        Dim uploader As New FileUploader()
                        ' mappath is written only in this handler, outside the committed
                        ' transaction. A failed upload leaves the case saved with its mappath
                        ' unchanged.
                        AddHandler uploader.UploadFileCompleted, Sub(success, message)
                                                                     If success = True Then
                                                                         strSQL = "update lib_invbookcase set mappath=:mappath where invbcid=:invbcid "
                                                                         db.Execute(strSQL _
                                                                                     , New Database.SQLParam(":mappath", filename, OracleDbType.Varchar2, 100) _
                                                                                     , New Database.SQLParam(":invbcid", _caseid, OracleDbType.Varchar2, 100))
                                                                         If db.GetError <> "" Then
                                                                             MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                                         End If
                                                                     Else
                                                                         MessageBox.Show(getMessage("ไม่สามารถอัพโหลดไฟล์ ""{0}"" ได้", {message}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                                     End If

                                                                     ' Restores the wait cursor set before the upload,
                                                                     ' whatever the outcome.
                                                                     Cursor = Cursors.Default
                                                                 End Sub
                        uploader.StartUpload(New FileUploader.UploadTarget(picPath, tmpFile, "", filename, "", "", "", "", ""))
                    End If

                Catch ex As Exception
                    errMsg = ex.Message
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "6") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

            ' Only an exception while saving the image or starting the upload turns the result
            ' False. Upload failures reported in the handler do not change it.
            Return (errMsg = "")
        End If
    End Function


    '#Comment006 load value for set case position
    Private Sub loadCaseParameter()
        ' Keys are lowercased in SQL so the Case labels below match however they are stored.
        ' Missing or empty values keep the current fields, so a reload after the settings dialog
        ' keeps the previous setting for a cleared key.
        strSQL = "select lower(key) key, value from lib_parameter where lower(key) in ('caseposition', 'casecolor', 'caseimage') "
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 10, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        For Each dr As DataRow In dt.Rows
            Select Case dr.Item("key").ToString
                Case "caseposition"
                    If dr.Item("value").ToString <> "" Then
                        ' The stored number is converted directly to the CasePosition value.
                        casepos = CInt(dr.Item("value"))
                    End If
                Case "casecolor"
                    If dr.Item("value").ToString <> "" Then
                        ' FromHtml accepts hex values such as #FF0000 as well as known colour
                        ' names.
                        casecolor = ColorTranslator.FromHtml(dr.Item("value").ToString)
                    End If
                Case "caseimage"
                    If dr.Item("value").ToString <> "" Then
                        Try
                            ' The ticks query string gives every request a distinct URL, so a
                            ' cached copy is not reused.
                            Dim fileReq As System.Net.WebRequest = System.Net.WebRequest.Create(dr.Item("value").ToString & "?r=" & Now.Ticks.ToString)
                            Using fileResp As System.Net.WebResponse = fileReq.GetResponse()
                                Using fileStream As System.IO.Stream = fileResp.GetResponseStream()
                                    Using img As Image = Image.FromStream(fileStream)
                                        ' Copied into a new Bitmap because an image from
                                        ' Image.FromStream needs its stream to stay open. The copy
                                        ' outlives the Using blocks.
                                        caseimage = New Bitmap(img)
                                    End Using
                                    fileStream.Close()
                                End Using
                            End Using
                        Catch ex As Exception
                            MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลด Cursor vbCrLf{0}vbCrLf ได้", {ex.Message}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' Falls back to the built-in marker so drawing still has an image to
                            ' stamp.
                            caseimage = My.Resources.mappoint
                        End Try
                    End If
            End Select
        Next

        ' Only Point mode turns the marker into the picture box cursor.
        If casepos = CasePosition.Point Then
            Using pic As New Bitmap(caseimage)
                ' GetHicon creates a separate icon handle, so the cursor outlives the temporary
                ' bitmap. Clear Map puts this cursor back instead of making a new handle each time.
                caseCursor = New Cursor(pic.GetHicon)
                ptbMap.Cursor = caseCursor
                pic.Dispose()
            End Using
        End If
    End Sub


    '#Comment007 load data URL path
    Private Sub setUrlPath()
        Dim sGroupName As String = "Inventory"
        ' Both columns come back joined with a pipe. For example, "up|down" gives picPath "up" and
        ' dwnPath "down".
        Dim sqlUrl As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim db As New Database.DbExecute
        Dim ds As String = db.GetResult(sqlUrl, New Database.SQLParam(":GroupName", sGroupName, OracleDbType.Varchar2, 100))
        If ds = "" AndAlso db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 11, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' With no row and no error, both paths stay empty.
        If ds = "" Then Exit Sub

        picPath = ds.Split("|"c)(0)
        dwnPath = ds.Split("|"c)(1)
    End Sub


    ''' <summary>
    ''' Downloads dwnPath/filename into a local file and shows it in ptbMap once the download
    ''' completes.
    ''' </summary>
    Private Sub downloadMap(ByVal filename As String)
        Dim filepath = My.Application.Info.DirectoryPath & "/" & System.IO.Path.GetExtension(filename)
        If System.IO.File.Exists(filepath) = True Then
            ' The previous local copy is deleted before the new download is started.
            System.IO.File.Delete(filepath)
        End If

        Dim uploader As New FileUploader()
        AddHandler uploader.DownloadFileCompleted, Sub(success, message)
                                                       Cursor = Cursors.Default
                                                       If success = True Then
                                                           ' Image.FromFile keeps the file locked until the
                                                           ' image is disposed, which is why FormClosing and
                                                           ' Clear Map dispose it.
                                                           Dim img As Image = Image.FromFile(filepath)
                                                           ptbMap.Image = img
                                                           ' Zoom is switched on only when the map is larger
                                                           ' than the box in either direction. Smaller maps
                                                           ' keep the current size mode.
                                                           If img.Width > ptbMap.Width OrElse img.Height > ptbMap.Height Then
                                                               ptbMap.SizeMode = PictureBoxSizeMode.Zoom
                                                           End If

                                                           ' The move handler is attached only once a map is
                                                           ' shown. Clear Map detaches it before downloading
                                                           ' again, so it does not end up attached twice.
                                                           AddHandler ptbMap.MouseMoveOverImage, AddressOf ptbMap_MouseMoveOverImage
                                                       Else
                                                           MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดไฟล์ vbCrLf{0}vbCrLf ได้", {message.Replace("|", vbCrLf)}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                       End If
                                                   End Sub

        Cursor = Cursors.WaitCursor
        uploader.StartDownload(dwnPath & "/" & filename, filepath)
    End Sub

    Private Sub cmbItemClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemClass.SelectedIndexChanged
        ' With no selection, such as an empty class list, the class combo is disabled instead of
        ' loading collections.
        If cmbItemClass.SelectedValue Is Nothing Then
            cmbItemClass.Enabled = False
        Else
            loadCollection(cmbItemClass.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form only on a successful save. On failure the form
    ''' stays open with the user's input.
    ''' </summary>
    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        'validate data and insert/update
        If updateCase(txtCase.Text.Trim _
                      , cmbItemClass.SelectedValue _
                      , cmbCollection.SelectedValue _
                      , cmbLanguage.SelectedValue _
                      , Convert.ToInt32(nudRow.Value) _
                      , Convert.ToInt32(nudCol.Value)) = True Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Runs after the constructor has set caseMap and floorMap. A saved case map already contains
    ''' the earlier drawing, so it is preferred over the bare floor map.
    ''' </summary>
    Private Sub FrmInvCase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'ดาวน์โหลดแผนผังของตู้หนังสือแถวของชั้นหนังสือนั้น แสดงในพื้นที่ ptbMap
        If caseMap.Trim <> "" Then
            downloadMap(caseMap)
        ElseIf floorMap.Trim <> "" Then
            downloadMap(floorMap)
        End If
    End Sub

    ''' <summary>
    ''' Disposing the image also releases the lock on the downloaded local file.
    ''' </summary>
    Private Sub FrmInvCase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ptbMap.Image IsNot Nothing Then
            ptbMap.Image.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Starts the drawing over: it drops the drawn image, resets all point state and endDraw, and
    ''' downloads the plain floor map, even if a case map was shown. Nothing happens when the floor
    ''' has no map.
    ''' </summary>
    Private Sub tsbClearMap_Click(sender As Object, e As EventArgs) Handles tsbClearMap.Click
        If floorMap.Trim <> "" Then
            If ptbMap.Image IsNot Nothing Then
                ptbMap.Image.Dispose()
            End If
            ptbMap.Image = Nothing

            RemoveHandler ptbMap.MouseMoveOverImage, AddressOf ptbMap_MouseMoveOverImage
            If casepos = CasePosition.Point Then
                ptbMap.Cursor = caseCursor
            End If

            scrPoint1 = New Point(0, 0)
            scrPoint2 = New Point(0, 0)
            ptbPoint1 = New Point(0, 0)
            ptbPoint2 = New Point(0, 0)
            pointList = New List(Of Point)
            endDraw = False
            downloadMap(floorMap)
        End If
    End Sub


    ''' <summary>
    ''' Marker settings are reloaded only when the settings dialog returns OK. Points already drawn
    ''' keep their old colour and image.
    ''' </summary>
    Private Sub tsbSetting_Click(sender As Object, e As EventArgs) Handles tsbSetting.Click
        Dim frm As New FrmInvSetting()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            loadCaseParameter()
        End If
    End Sub

    Private Sub ptbMap_MouseDown(sender As Object, e As MouseEventArgs) Handles ptbMap.MouseDown
        If ptbMap.Image Is Nothing Then Exit Sub
        If endDraw = True Then Exit Sub 'ปิดจุด

        If casepos = CasePosition.Path Then 'กรณีวาดเส้นเชื่อมจุด
            'วาดเส้นบนจุดที่เมาส์คลิกเดิม
            If ptbPoint1.X >= 0 OrElse ptbPoint1.Y >= 0 Then
                Using g As Graphics = Graphics.FromImage(ptbMap.Image)
                    g.DrawLine(New Pen(casecolor, 2), ptbPoint1, ptbPoint2)
                    g.Dispose()
                End Using
                ptbMap.Invalidate()
            End If

            ' A right click adds the tracked end as the last point, stamps the marker centred on
            ' it and ends drawing. With a 32×32 marker at (100, 80), the image is drawn at (84,
            ' 64).
            If e.Button = Windows.Forms.MouseButtons.Right Then '--> คลิกขวา = ปิดจุด
                pointList.Add(ptbPoint2)

                Using g As Graphics = Graphics.FromImage(ptbMap.Image)
                    Dim p As Point = pointList.Last
                    p.X = p.X - CInt(caseimage.Width / 2)
                    p.Y = p.Y - CInt(caseimage.Height / 2)
                    g.DrawImage(caseimage, p)
                    g.Dispose()
                End Using
                ptbMap.Invalidate()

                scrPoint1 = New Point(0, 0)
                scrPoint2 = New Point(0, 0)
                ptbPoint1 = New Point(0, 0)
                ptbPoint2 = New Point(0, 0)

                endDraw = True
            Else
                ' A left click fixes a new point and starts a fresh rubber-band line from it, in
                ' both image and screen coordinates.
                ptbPoint1 = ptbMap.MousePositionOnImage
                ptbPoint2 = ptbPoint1
                pointList.Add(ptbPoint1)

                scrPoint1 = Control.MousePosition
                scrPoint2 = scrPoint1
            End If

        Else
            ' In Point mode the marker cursor gives way to the default cursor after a click, and
            ' Clear Map sets it back.
            ptbMap.Cursor = System.Windows.Forms.Cursors.Default

            'วาดเป็นจุดไปเรื่อยๆ
            pointList.Add(ptbMap.MousePositionOnImage)

            Using g As Graphics = Graphics.FromImage(ptbMap.Image)
                Dim p As Point = pointList.Last
                p.X = p.X - CInt(caseimage.Width / 2)
                p.Y = p.Y - CInt(caseimage.Height / 2)
                g.DrawImage(caseimage, p)
                g.Dispose()
            End Using
            ptbMap.Invalidate()

        End If
    End Sub

    ''' <summary>
    ''' Attached by downloadMap once a map is shown. In Path mode it tracks the segment end and
    ''' redraws the rubber-band line on screen.
    ''' </summary>
    Private Sub ptbMap_MouseMoveOverImage(sender As Object, e As MouseEventArgs)
        If ptbMap.Image Is Nothing Then Exit Sub
        If endDraw = True Then Exit Sub 'ปิดจุด

        'วาดเส้นเชื่อมจุดตามตำแหน่งเคอร์เซอร์บนจอ
        If casepos = CasePosition.Path Then
            ' Until the first click ptbPoint1 is (0,0), so no segment end is tracked.
            If ptbPoint1 <> New Point(0, 0) Then
                ptbPoint2 = e.Location
            End If

            ' DrawReversibleLine inverts pixels, so drawing the old line again erases it before
            ' the line to the new cursor position is drawn.
            If scrPoint1 <> New Point(0, 0) Then
                ControlPaint.DrawReversibleLine(scrPoint1, scrPoint2, casecolor)
                scrPoint2 = Control.MousePosition
                ControlPaint.DrawReversibleLine(scrPoint1, scrPoint2, casecolor)
            End If
        End If
    End Sub

End Class
