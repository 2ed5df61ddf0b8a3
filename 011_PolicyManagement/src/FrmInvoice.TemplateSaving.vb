' Saves and copies invoice print templates, each stored as one header row with its line rows, and
' saves the on-screen layout of their lines. Load_default puts the default template's header into
' tempCopy and loads its lines. addtemplate copies that header and every row of dtTemplateData
' under new ids, records old-to-new line ids in dictTempid, and switches openMode to Duplicate.
' savelayout then reads order, alignment and visibility off the panels into the line rows,
' translating control names through dictTempid while duplicating. AddnewSave adds or edits one
' line, first having the copy saved through SaveCopyFirst in Add mode, while loadFtpPath,
' SelectLogo and ResizeImage support the logo picture.
Imports BelsaVik.Database
Imports BelsaVik.ManageLog
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.DataTableExtensions
Partial Public Class FrmInvoice
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Returns a new bitmap that the caller owns; the source image is only read. If anything
    ''' throws, the error is shown and whatever newImage holds by then is returned: Nothing if the
    ''' failure came before the bitmap was made, or an undrawn bitmap if drawing failed.
    ''' </summary>
    Public Function ResizeImage(ByVal image As Image, ByVal size As Size, Optional ByVal preserveAspectRatio As Boolean = True) As Image
        Dim newWidth As Int32
        Dim newHeight As Int32
        Dim newImage As Image = Nothing
        Try

            ' With the aspect ratio kept, the image scales by the smaller of the two ratios, so it
            ' fits inside size on both axes and can come out smaller than size on one of them.
            If preserveAspectRatio Then
                Dim originalWidth As Int32 = image.Width
                Dim originalHeight As Int32 = image.Height
                Dim percentWidth As Single = CSng(size.Width) / CSng(originalWidth)
                Dim percentHeight As Single = CSng(size.Height) / CSng(originalHeight)
                ' For a 400x200 image and a 100x100 size, percentWidth is 0.25 and percentHeight
                ' is 0.5, so percent is 0.25 and the result is 100x50.
                Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
                newWidth = CInt(originalWidth * percent)
                newHeight = CInt(originalHeight * percent)
            Else
                newWidth = size.Width
                newHeight = size.Height
            End If
            ' A width or height that works out to 0 makes the Bitmap constructor throw, which
            ' lands in the Catch and returns Nothing.
            newImage = New Bitmap(newWidth, newHeight)
            Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
                graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)

            End Using


        Catch ex As Exception
            ' Each error message starts with a code of the form 01.FormID.method.point, where the
            ' third part marks the method (10 to 14 in this file) and the fourth marks the failure
            ' point inside it.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 10, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return newImage
    End Function

    ''' <summary>
    ''' A copy (or a new template) is saved first, so that a line edited or deleted or the paper
    ''' size saved in its dialog goes into it and not into the template it was made from; the
    ''' source's line ids map to the copy's through dictTempid. False if it was not saved.
    ''' </summary>
    Function SaveCopyFirst() As Boolean
        ' Outside Add mode the template being edited is already its own, so nothing has to be
        ' saved first.
        If openMode <> BelsaVik.OpenMode.Add Then Return True
        Dim source As String = invdtemplateid
        ' The save handler is expected to create the copy and give invdtemplateid a new value.
        tsbSave_Click(Nothing, EventArgs.Empty)
        ' A changed id is the only sign here that the copy was saved; an unchanged id means the
        ' save failed or was cancelled.
        Return invdtemplateid <> source
    End Function

    ''' <summary>
    ''' Inserts a new line when txtaddname.Tag is empty, or updates the line whose id is in Tag. It
    ''' returns True only after a commit.
    ''' </summary>
    Function AddnewSave() As Boolean
        AddnewSave = False
        ' A copy is saved first, and the edited line's id becomes the copy's.
        If openMode = BelsaVik.OpenMode.Add Then
            If Not SaveCopyFirst() Then Return False
            ' A non-empty Tag holds a line id of the source template, so it is swapped for the id
            ' of the copy's matching line. A Tag missing from dictTempid throws here, before the
            ' Try.
            If txtaddname.Tag.ToString <> "" Then txtaddname.Tag = dictTempid(txtaddname.Tag.ToString)
        End If
        Dim db As New DbExecute
        If db.OpenConn Then

            Dim cmdS As OracleCommand = db.Conn.CreateCommand()
            ' Each line goes through its own transaction, committed on success and rolled back in
            ' the Catch.
            Dim cmdtran As OracleTransaction = db.Conn.BeginTransaction()
            cmdS.Transaction = cmdtran

            Try

                ' An empty Tag marks a line not yet in the database, such as after CleanPnlAddnew.
                If txtaddname.Tag.ToString = "" Then
                    strSQL = "insert into lib_cirinvdtempdata (invtempdataid, name, data, align, querytext, ordertext, visibletext, display, cirinvdtempid)"
                    strSQL &= " values( lib_cirinvdtempdata_seq.nextval, :name, :data, "
                    strSQL &= " :align, :querytext, :ordertext,"
                    strSQL &= " :visibletext, :display, :cirinvdtempid) returning invtempdataid into :sinvtempdataid"
                    cmdS.CommandText = strSQL

                    cmdS.Parameters.Clear()
                    cmdS.Parameters.Add(":name", txtaddname.Tag.ToString)
                    cmdS.Parameters.Add(":data", txtadddata.Text)
                    cmdS.Parameters.Add(":align", "l")
                    cmdS.Parameters.Add(":querytext", "")
                    ' A new line is given the order after the grid's current rows; for 5 rows its
                    ' ordertext is "6". It starts left aligned with visibletext "0".
                    cmdS.Parameters.Add(":ordertext", (dgvData.RowCount + 1).ToString)
                    cmdS.Parameters.Add(":visibletext", "0")
                    cmdS.Parameters.Add(":display", txtaddname.Text)
                    cmdS.Parameters.Add(":cirinvdtempid", invdtemplateid)

                    ' The RETURNING clause fills this output parameter with the id that the
                    ' sequence gave the new row.
                    cmdS.Parameters.Add(":sinvtempdataid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    cmdS.ExecuteNonQuery()
                    ' Storing the new id in Tag makes a second save of the same entry take the
                    ' update branch instead of inserting a duplicate line.
                    txtaddname.Tag = cmdS.Parameters(":sinvtempdataid").Value.ToString
                Else
                    ' Matching on both the line id and the template id means only a line that
                    ' belongs to the current template can be changed.
                    strSQL = "update lib_cirinvdtempdata"
                    strSQL &= " set display = :display,"
                    strSQL &= " data = :data"
                    strSQL &= " where invtempdataid = :invtempdataid"
                    strSQL &= " and cirinvdtempid = :cirinvdtempid"

                    cmdS.CommandText = strSQL
                    cmdS.Parameters.Clear()
                    cmdS.Parameters.Add(":display", txtaddname.Text)
                    cmdS.Parameters.Add(":data", txtadddata.Text)
                    cmdS.Parameters.Add(":invtempdataid", txtaddname.Tag.ToString)
                    cmdS.Parameters.Add(":cirinvdtempid", invdtemplateid)
                    cmdS.ExecuteNonQuery()
                End If
                cmdtran.Commit()
                Return True
            Catch ex As Exception
                ' On failure the transaction is rolled back, so the line is neither inserted nor
                ' changed, and Tag keeps its earlier value.
                cmdtran.Rollback()
                AddnewSave = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 11, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 11, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Clearing Tag is what tells the next AddnewSave to insert rather than update.
    ''' </summary>
    Sub CleanPnlAddnew()
        txtaddname.Tag = ""
        txtaddname.Text = ""
        txtadddata.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the chosen file's full path, or an empty string if the dialog is not confirmed with
    ''' OK.
    ''' </summary>
    Function SelectLogo() As String
        SelectLogo = ""
        Dim ofd As New OpenFileDialog
        ofd.Filter = "(JPEG Files)*.jpg|*.jpg|(JPEG Files)*.jpeg|*.jpeg|(BMP Files)*.bmp| *.bmp|(GIF FILE)*.gif|*.gif "
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            SelectLogo = ofd.FileName
        End If
    End Function

    ''' <summary>
    ''' Fills picPath, picUser and picPass from parameter row 4 of lib_picparameter. On any failure,
    ''' or when the row is missing, they keep their earlier values.
    ''' </summary>
    Sub loadFtpPath()
        Dim db As New DbExecute
        Try
            strSQL = "select serveraddr, folderpath, picusername, picpassword "
            strSQL &= "from lib_picparameter where parameterid = :parameterid"
            Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":parameterid", "4", OracleDbType.Varchar2, 100))
            ' A Nothing result with an empty GetError exits silently, without a message.
            If dt Is Nothing Then
                Dim strError As String = db.GetError
                If strError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 12, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 12, "2") & vbCrLf & getMessage("ไม่พบข้อมูลสำหรับเก็บรูป"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            With dt.Rows(0)
                picPath = "ftp://" & .Item("serveraddr").ToString
                If .Item("folderpath").ToString <> "" Then
                    picPath &= "/" & .Item("folderpath").ToString
                End If
                picUser = .Item("picusername").ToString
                picPass = .Item("picpassword").ToString
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 12, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the template in tempCopy, which Load_default fills, plus every row of dtTemplateData
    ''' into a new template owned by the current officer and location. It runs two transactions on
    ''' separate connections: first the header, then the lines.
    ''' </summary>
    Sub addtemplate()
        Dim res As Boolean = True
        Dim StrT As String = ""
        ' A fresh dictionary is used for each copy, so mappings from an earlier copy cannot leak
        ' into this one.
        dictTempid = New Dictionary(Of String, String)
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmdS As OracleCommand = db.Conn.CreateCommand()
            Dim cmdtran As OracleTransaction = db.Conn.BeginTransaction()
            cmdS.Transaction = cmdtran

            Try
                strSQL = "insert into lib_cirinvdtemp (cirinvdtempid, cirinvdquery, "
                strSQL &= " ownerofficer, locationid, cirfintypeid, printtype, papersize, padding)"
                strSQL &= " values ( lib_cirinvdtemp_seq.nextval, :cirinvdquery, "
                strSQL &= " :ownerofficer, :locationid, :cirfintypeid, :printtype, :papersize, :padding) returning cirinvdtempid into :ocirinvdtempid"
                cmdS.Parameters.Clear()
                ' The query, kind, print type, paper size and padding come from the source header,
                ' while the owner and location come from the current user.
                cmdS.Parameters.Add(":cirinvdquery", tempCopy.Item("cirinvdquery").ToString)
                cmdS.Parameters.Add(":ownerofficer", UserOfficer)
                cmdS.Parameters.Add(":locationid", BelsaVik.Library.LibConfig.LocationID)
                cmdS.Parameters.Add(":cirfintypeid", tempCopy.Item("cirfintypeid").ToString)
                cmdS.Parameters.Add(":printtype", tempCopy.Item("printtype").ToString)
                cmdS.Parameters.Add(":papersize", tempCopy.Item("papersize").ToString)
                cmdS.Parameters.Add(":padding", tempCopy.Item("padding").ToString)
                cmdS.Parameters.Add(":ocirinvdtempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                cmdS.CommandText = strSQL
                cmdS.ExecuteNonQuery()
                ' From here on invdtemplateid points at the new header, which the line inserts
                ' below and later saves depend on.
                invdtemplateid = cmdS.Parameters(":ocirinvdtempid").Value.ToString
                ' Its kind's name, by which Set as default (FrmPOCirManageInvoice.SetDefault) finds it.
                cmdS.CommandText = "update lib_cirinvdtemplate t set cirfintype = (select f.cirfintypename from lib_cirfintype f where f.cirfintypeid = t.cirfintypeid) where cirinvdtempid = :cirinvdtempid"
                cmdS.Parameters.Clear()
                cmdS.Parameters.Add(":cirinvdtempid", invdtemplateid)
                cmdS.ExecuteNonQuery()
                cmdtran.Commit()
            Catch ex As Exception
                cmdtran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 13, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 13, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' The header is already committed when the lines are copied, so a failure here has to
        ' remove it separately.
        db = New DbExecute
        If db.OpenConn Then
            Dim cmdS As OracleCommand = db.Conn.CreateCommand()
            Dim cmdtran As OracleTransaction = db.Conn.BeginTransaction()
            cmdS.Transaction = cmdtran
            Try
                strSQL = "insert into lib_cirinvdtempdata ("
                strSQL &= " invtempdataid, name, data, "
                strSQL &= " align, querytext, ordertext, "
                strSQL &= " visibletext, display, cirinvdtempid, invdpart)"

                strSQL &= " values(lib_cirinvdtempdata_seq.nextval, :name, :data,"
                strSQL &= " :align, :querytext, :ordertext, "
                strSQL &= " :visibletext, :display, :cirinvdtempid, :invdpart) returning invtempdataid into :oinvtempdataid"
                Dim itemp As String
                ' Each source line is inserted under the new template id, keeping its name, data,
                ' alignment, order, visibility, display text and part.
                For Each dr As DataRow In dtTemplateData.Rows
                    cmdS.Parameters.Clear()
                    cmdS.Parameters.Add(":name", dr.Item("name").ToString)
                    cmdS.Parameters.Add(":data", dr.Item("data").ToString)
                    cmdS.Parameters.Add(":align", dr.Item("align").ToString)
                    cmdS.Parameters.Add(":querytext", dr.Item("querytext").ToString)
                    cmdS.Parameters.Add(":ordertext", dr.Item("ordertext").ToString)
                    cmdS.Parameters.Add(":visibletext", dr.Item("visibletext").ToString)
                    cmdS.Parameters.Add(":display", dr.Item("display").ToString)
                    cmdS.Parameters.Add(":cirinvdtempid", invdtemplateid)
                    cmdS.Parameters.Add(":invdpart", dr.Item("invdpart").ToString)
                    cmdS.Parameters.Add(":oinvtempdataid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    cmdS.CommandText = strSQL
                    cmdS.ExecuteNonQuery()

                    itemp = cmdS.Parameters(":oinvtempdataid").Value.ToString
                    ' The source row's id (the name of its control on the layout) maps to the copy's.
                    dictTempid.Add(dr.Item("invtempdataid").ToString, itemp)
                Next

                cmdtran.Commit()
                ' The layout on screen is still the source's: savelayout writes it to the copy.
                openMode = BelsaVik.OpenMode.Duplicate
            Catch ex As Exception
                cmdtran.Rollback()
                ' The line inserts are rolled back, then the committed header row is deleted so no
                ' header is left without lines. openMode stays as it was in that case.
                strSQL = "delete from lib_cirinvdtemp where cirinvdtempid = :cirinvdtempid"
                db.Execute(strSQL, New SQLParam(":cirinvdtempid", invdtemplateid, OracleDbType.Varchar2, 100))
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 13, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                res = False
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 13, "4") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            res = False
        End If
        Return
    End Sub

    ''' <summary>
    ''' Gathers one row per control from pnlPic and the header, body and footer panels, then writes
    ''' their alignment, order, visibility and part to lib_cirinvdtempdata in one transaction. Each
    ''' control's Name is the id of its line.
    ''' </summary>
    Sub savelayout()
        Dim dtorder As New DataTable
        dtorder.Columns.Add("tempid", GetType(String))
        dtorder.Columns.Add("order", GetType(Integer))
        dtorder.Columns.Add("align", GetType(String))
        dtorder.Columns.Add("visible", GetType(Integer))
        dtorder.Columns.Add("invdpart", GetType(Integer))

        Try
            ' Only Button controls in pnlPic are taken. They are all saved as part 1 with order 1,
            ' and their alignment comes from ImageAlign.
            For Each pic As Object In pnlPic.Controls

                If TypeOf (pic) Is Button Then
                    Dim picB As Button = pic
                    Dim dr = dtorder.NewRow
                    dr.Item("tempid") = picB.Name
                    ' Each panel is gathered in its own Try, so an error in one panel is reported
                    ' and rows already added, including those from other panels, are still saved.
                    dr.Item("order") = 1
                    If picB.Visible Then
                        dr.Item("visible") = 1
                    Else
                        dr.Item("visible") = 0
                    End If

                    Select Case picB.ImageAlign
                        Case ContentAlignment.TopLeft
                            dr.Item("align") = "l"
                        Case ContentAlignment.TopCenter
                            dr.Item("align") = "c"
                        Case ContentAlignment.TopRight
                            dr.Item("align") = "r"
                    End Select
                    dr.Item("invdpart") = 1
                    dtorder.Rows.Add(dr)
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            For ih As Integer = 0 To pnlHeader.Controls.Count - 1
                Dim dr = dtorder.NewRow
                dr.Item("tempid") = pnlHeader.Controls(ih).Name
                ' Order counts from the top of the panel: the highest index in its Controls collection,
                ' docked first, is saved with ordertext 0, so the lines print as they are shown.
                dr.Item("order") = pnlHeader.Controls.Count - 1 - ih
                ' A Button in a panel gets no visible or align value. Its row keeps DBNull there,
                ' so an empty string is written for both.
                Select Case pnlHeader.Controls(ih).GetType.ToString
                    Case "System.Windows.Forms.Button"
                    Case "System.Windows.Forms.Label"
                        Dim addlabel As New Label
                        addlabel = pnlHeader.Controls(ih)
                        If addlabel.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If

                        ' Only the three top alignments map to l, c or r. Any other TextAlign
                        ' leaves align DBNull, which is saved as an empty string.
                        Select Case addlabel.TextAlign
                            Case ContentAlignment.TopLeft
                                dr.Item("align") = "l"
                            Case ContentAlignment.TopCenter
                                dr.Item("align") = "c"
                            Case ContentAlignment.TopRight
                                dr.Item("align") = "r"
                        End Select
                    Case "System.Windows.Forms.PictureBox"
                        Dim addPic As New PictureBox
                        addPic = pnlHeader.Controls(ih)
                        If addPic.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If
                        dr.Item("align") = "l"

                End Select
                dr.Item("invdpart") = 1
                dtorder.Rows.Add(dr)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Body controls are saved as part 2, with order counted from the top exactly as for the
        ' header. With three controls, index 2 gets order 0 and index 0 gets order 2.
        Try
            For ib As Integer = 0 To pnlbody.Controls.Count - 1
                Dim dr = dtorder.NewRow
                dr.Item("tempid") = pnlbody.Controls(ib).Name
                dr.Item("order") = pnlbody.Controls.Count - 1 - ib
                Select Case pnlbody.Controls(ib).GetType.ToString
                    Case "System.Windows.Forms.Button"
                    Case "System.Windows.Forms.Label"
                        Dim addlabel As New Label
                        addlabel = pnlbody.Controls(ib)
                        If addlabel.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If

                        Select Case addlabel.TextAlign
                            Case ContentAlignment.TopLeft
                                dr.Item("align") = "l"
                            Case ContentAlignment.TopCenter
                                dr.Item("align") = "c"
                            Case ContentAlignment.TopRight
                                dr.Item("align") = "r"
                        End Select
                    Case "System.Windows.Forms.PictureBox"
                        Dim addPic As New PictureBox
                        addPic = pnlbody.Controls(ib)
                        If addPic.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If
                        dr.Item("align") = "l"

                End Select
                dr.Item("invdpart") = 2
                dtorder.Rows.Add(dr)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Footer controls are saved as part 3, with the same top-down order.
        Try
            For ic As Integer = 0 To pnlfooter.Controls.Count - 1
                Dim dr = dtorder.NewRow
                dr.Item("tempid") = pnlfooter.Controls(ic).Name
                dr.Item("order") = pnlfooter.Controls.Count - 1 - ic
                Select Case pnlfooter.Controls(ic).GetType.ToString
                    Case "System.Windows.Forms.Button"
                    Case "System.Windows.Forms.Label"
                        Dim addlabel As New Label
                        addlabel = pnlfooter.Controls(ic)
                        If addlabel.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If

                        Select Case addlabel.TextAlign
                            Case ContentAlignment.TopLeft
                                dr.Item("align") = "l"
                            Case ContentAlignment.TopCenter
                                dr.Item("align") = "c"
                            Case ContentAlignment.TopRight
                                dr.Item("align") = "r"
                        End Select
                    Case "System.Windows.Forms.PictureBox"
                        Dim addPic As New PictureBox
                        addPic = pnlfooter.Controls(ic)
                        If addPic.Visible Then
                            dr.Item("visible") = 1
                        Else
                            dr.Item("visible") = 0
                        End If
                        dr.Item("align") = "l"

                End Select
                dr.Item("invdpart") = 3
                dtorder.Rows.Add(dr)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "4") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' All updates share one transaction, so a single failing line rolls back the whole layout.
        Dim db As New DbExecute
        If db.OpenConn() Then
            Dim cmdS As OracleCommand = db.Conn.CreateCommand()
            Dim cmdTran As OracleTransaction = db.Conn.BeginTransaction
            cmdS.Transaction = cmdTran
            Try
                strSQL = "update lib_cirinvdtempdata"
                strSQL &= " set align = :align,"
                strSQL &= " ordertext = :ordertext,"
                strSQL &= " visibletext = :visibletext,"
                strSQL &= " invdpart = :invdpart"
                strSQL &= " where invtempdataid = :invtempdataid"

                Dim idtemp As String = ""
                For Each dr As DataRow In dtorder.Rows
                    ' After addtemplate the controls still carry the source template's line ids,
                    ' so each one is translated to the copy's id. A name not in dictTempid throws,
                    ' and the whole layout is rolled back.
                    If openMode = BelsaVik.OpenMode.Duplicate Then
                        idtemp = dictTempid(dr.Item("tempid").ToString)
                    Else
                        idtemp = dr.Item("tempid").ToString
                    End If

                    cmdS.Parameters.Clear()
                    cmdS.Parameters.Add(":align", dr.Item("align").ToString)
                    cmdS.Parameters.Add(":ordertext", dr.Item("order").ToString)
                    cmdS.Parameters.Add(":visibletext", dr.Item("visible").ToString)
                    cmdS.Parameters.Add(":invdpart", dr.Item("invdpart").ToString)
                    cmdS.Parameters.Add(":invtempdataid", idtemp)
                    cmdS.CommandText = strSQL
                    ' The update returns no rows, so the value ExecuteScalar returns is ignored.
                    cmdS.ExecuteScalar()
                Next
                cmdTran.Commit()
            Catch ex As Exception
                cmdTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "5") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 14, "6") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Picks the default template for the selected financial type and print type, then loads its
    ''' lines and view from that template's id.
    ''' </summary>
    Sub Load_default()
        Dim db As New DbExecute
        strSQL = "select * from lib_cirinvdtemplate "
        strSQL &= " where CIRFINTYPEID  = :cirfintypeid "
        strSQL &= " and PRINTTYPE  = :printtype "
        ' The default templates are the ones whose owner officer is '9'.
        strSQL &= " and OWNEROFFICER = '9' "
        Dim cdt As DataTable = db.GetRows(strSQL, New SQLParam(":cirfintypeid", cbofintype.SelectedValue.ToString, OracleDbType.Varchar2, 100), New SQLParam(":printtype", cboprinttype.SelectedValue.ToString, OracleDbType.Varchar2, 100))
        ' An error from the query is shown and the method stops before cdt is read.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
            Exit Sub
        ElseIf cdt.Rows.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบค่าเริ่มต้น"))
            Exit Sub
        Else
            ' If several defaults match, the first row returned is used. It becomes tempCopy,
            ' which addtemplate later copies.
            tempCopy = cdt.Rows(0)
        End If
        ' Both loads use the default template's id, so what appears on screen is the default's
        ' lines until a copy is made.
        Load_TemplateData(tempCopy.Item("CIRINVDTEMPID").ToString)
        Load_TemplateView(tempCopy.Item("CIRINVDTEMPID").ToString, False)
    End Sub

End Class
