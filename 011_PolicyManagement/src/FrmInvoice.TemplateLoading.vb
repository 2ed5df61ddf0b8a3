' Loads, shows and edits the layout of a template kept in lib_cirinvdtemplate and its text rows in
' lib_cirinvdtempdata. Load_TemplateData fills the grid and dtTemplateData for the current
' template id. Load_TemplateView rebuilds the header, body and footer panels from that same table,
' so it must run after Load_TemplateData. A row's value comes from its Data column or, when that
' is empty, from running its stored queryText. Toolbar handlers save, delete or refresh and then
' call both loaders in that order, while the logo is a button in pnlPic whose image file is
' uploaded to and downloaded from picPath with picUser and picPass.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports PolicyManagement.CIRCULATION
Imports System.Web

Partial Public Class FrmInvoice
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 36

    ''' <summary>
    ''' Replaces the template's logo. It picks a file, shrinks it if wide, saves a local copy,
    ''' uploads it, records the file name on the Logo row and reloads the grid.
    ''' </summary>
    Private Sub ChangeLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeLogoToolStripMenuItem.Click
        Dim btnLogo As Button
        ' Finds the logo button that Load_TemplateView put into pnlPic through PrepareLogo. If
        ' several buttons are present, the last one found is used.
        For Each ctrl In pnlPic.Controls
            If TypeOf ctrl Is Button Then
                btnLogo = CType(ctrl, Button)
                btnLogo.ImageAlign = ContentAlignment.TopCenter
            End If
        Next
        ' Without a logo button there is nothing to update, so no file is asked for and nothing is
        ' saved.
        If IsNothing(btnLogo) Then Return

        Dim logoPath As String = SelectLogo()
        Dim fileName = ""

        ' A blank path or a file that does not exist resets the button to the placeholder image
        ' instead.
        If Not logoPath.Trim() = "" AndAlso IO.File.Exists(logoPath.Trim()) Then
            ' The stored name depends only on the template id and the extension. For example, id
            ' "12" with "C:\pics\logo.png" gives "slip12.png", so a template keeps one logo name
            ' per extension.
            fileName = "slip" & invdtemplateid & New IO.FileInfo(logoPath).Extension

            Try
                Dim myPic As Image = Image.FromFile(logoPath)
                ' Images wider than 80 pixels are passed to ResizeImage with a 60x60 size, and the
                ' original is disposed to release the file lock that Image.FromFile holds.
                If myPic.Width > 80 Then
                    Dim srcPic As Image = myPic
                    myPic = ResizeImage(srcPic, New Size(60, 60), True)
                    srcPic.Dispose()
                End If

                Dim strfilePath As String = Environment.CurrentDirectory
                ' The copy written to the working directory is the file that UploadFile sends
                ' below.
                myPic.Save(strfilePath & "\" & fileName)

                Dim myWebClient As New System.Net.WebClient
                myWebClient.Credentials = New System.Net.NetworkCredential(picUser, picPass)
                ' The server path is picPath, "/" and the same file name that is written to the
                ' database, which PrepareLogo later downloads.
                myWebClient.UploadFile(picPath & "/" & fileName, strfilePath & "\" & fileName)


                btnLogo.Image = myPic
                strSQL = "update lib_cirinvdtempdata set data = :data"
                strSQL &= " where display = 'Logo' and cirinvdtempid = :cirinvdtempid"

                Dim ars As SQLParam() = _
                    {New SQLParam(":data", fileName, OracleDbType.Varchar2, 100), _
                     New SQLParam(":cirinvdtempid", invdtemplateid, OracleDbType.Varchar2, 100)}

                Dim db As New DbExecute
                db.Execute(strSQL, ars)

                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Only the grid is reloaded here. The button already holds the new image and just
                ' needs repainting.
                Call Load_TemplateData(invdtemplateid)
                btnLogo.Refresh()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            btnLogo.Image = My.Resources.no_image
        End If

    End Sub

    ''' <summary>
    ''' Deletes the grid rows whose ChkData cell is checked, after a confirmation showing their
    ''' count, within a single transaction.
    ''' </summary>
    Private Sub tsbdel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbdel.Click
        Dim ls = New List(Of String)
        ' Commits a pending checkbox edit so the loop below sees the latest value.
        dgvData.EndEdit()

        Dim dro As New DataGridViewRow
        For Each dro In dgvData.Rows
            If CType(dro.Cells("ChkData").Value, Boolean) Then
                ls.Add(dro.Cells("colINVTEMPDATAID").Value.ToString())
            End If
        Next

        If ls.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim strConfirm As String = getMessage("ท่านต้องการลบข้อความจำนวน {0} รายการใช่หรือไม่", ls.Count)
            Dim results As DialogResult = MessageBox.Show(strConfirm, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' In Add mode each collected id is replaced by its entry in dictTempid, and only after
            ' SaveCopyFirst has succeeded.
            Dim copying As Boolean = (openMode = BelsaVik.OpenMode.Add)
            ' Nothing is deleted unless the user answers Yes and SaveCopyFirst returns True.
            ' SaveCopyFirst is not called when the answer is No.
            If results = Windows.Forms.DialogResult.Yes AndAlso SaveCopyFirst() Then
                If copying Then ls = ls.ConvertAll(Function(id) dictTempid(id))

                Dim db = New DbExecute
                Dim conn As OracleConnection = Nothing
                If db.OpenConn(conn) Then
                    Dim command As OracleCommand = db.Conn.CreateCommand()
                    ' All deletes share one transaction, so on any exception the rollback leaves
                    ' every selected row in place.
                    Dim transaction As OracleTransaction = db.Conn.BeginTransaction()
                    command.Transaction = transaction
                    Try
                        ' Only rows with visibletext = 0 are removed. A selected row whose
                        ' visibletext is 1 stays, and no error is raised.
                        strSQL = "delete from lib_cirinvdtempdata where invtempdataid = :invtempdataid and visibletext = 0"
                        For Each strCondition As String In ls
                            ' Parameters are cleared on each pass so the command carries exactly
                            ' one bound id at a time.
                            command.Parameters.Clear()
                            command.Parameters.Add(":invtempdataid", strCondition)
                            command.CommandText = strSQL
                            command.ExecuteNonQuery()
                        Next
                        transaction.Commit()
                    Catch ex As Exception
                        transaction.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Finally
                        ' CloseConn runs after both the commit and the rollback path.
                        db.CloseConn(Nothing)
                    End Try
                Else
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
        ' Both loaders run on every path, including a No answer and an empty selection, so the
        ' grid and view are re-read from the database.
        Call Load_TemplateData(invdtemplateid)
        Call Load_TemplateView(invdtemplateid)

    End Sub

    ''' <summary>
    ''' In Add mode addtemplate creates the template before savelayout runs. The mode then becomes
    ''' Edit, so a second save does not create the template again.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        Select Case openMode
            Case BelsaVik.OpenMode.Add
                Call addtemplate()
            Case BelsaVik.OpenMode.Edit
                'Nothing
        End Select
        Call savelayout()
        openMode = BelsaVik.OpenMode.Edit
        Call Load_TemplateData(invdtemplateid)
        Call Load_TemplateView(invdtemplateid)
    End Sub

    ''' <summary>
    ''' Switching to Edit mode here also means a later save skips addtemplate.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        openMode = BelsaVik.OpenMode.Edit
        Call Load_TemplateData(invdtemplateid)
        Call Load_TemplateView(invdtemplateid)
    End Sub

    Private Sub tsbDisplaylogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisplaylogo.Click
        displayOrHideLogo(True)
    End Sub

    Private Sub tsbHidelogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHidelogo.Click
        displayOrHideLogo(False)
    End Sub

    ''' <summary> ขนาดหน้ากระดาษที่เลือกใช้ </summary>
    Public Sub getPaperSize(ByRef row As DataRow)
        ' PAPERSIZE holds a pixel width. The raw value sizes pnlPaperpage, and its Pixel2Cm
        ' conversion fills the width box.
        Dim psize As Double = Pixel2Cm(row("PAPERSIZE").ToString())
        PaperwidthPX = row("PAPERSIZE").ToString()

        ' PADDING must hold four semicolon-separated numbers in left;top;right;bottom order, such
        ' as "20;10;20;10". Fewer parts throw IndexOutOfRangeException to the caller, since this
        ' method has no Try.
        Dim arrPADDING As String() = row("PADDING").ToString().Split(";"c)
        pnlPaperpage.Width = PaperwidthPX
        ' Padding receives the strings through implicit Integer conversion, while the same parts
        ' go through Pixel2Cm for the margin fields.
        pnlPaperpage.Padding = New Padding(arrPADDING(0), arrPADDING(1), arrPADDING(2), arrPADDING(3))
        mgLeftPX = Pixel2Cm(arrPADDING(0))
        mgTopPX = Pixel2Cm(arrPADDING(1))
        mgRightPX = Pixel2Cm(arrPADDING(2))
        mgBottomPX = Pixel2Cm(arrPADDING(3))


        ' The "f2" format shows two decimals, so 2.5 appears as "2.50".
        txtSlipWidth.Text = psize.ToString("f2")
        txtMGLeft.Text = mgLeftPX.ToString("f2")
        txtMGTop.Text = mgTopPX.ToString("f2")
        txtMGRight.Text = mgRightPX.ToString("f2")
        txtMGbottom.Text = mgBottomPX.ToString("f2")

        pnlPaperpage.Refresh()
        pnlPrintarea.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the finance type, print type and location combo boxes, and each one starts on the
    ''' value 0.
    ''' </summary>
    Public Sub LoadCombo()
        Dim dt = New DataTable
        strSQL = "select cirfintypeid, cirfintypename from lib_cirfintype"
        Dim db = New DbExecute
        dt = db.GetRows(strSQL)
        ' A query error is shown, but binding still goes ahead with whatever table GetRows
        ' returned.
        If (db.GetError <> "") Then 'AlertError'
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        cbofintype.DataSource = dt
        cbofintype.DisplayMember = "cirfintypename"
        cbofintype.ValueMember = "cirfintypeid"
        cbofintype.SelectedValue = "0"

        ' Print types are fixed in code as 0 None, 1 A4 and 2 Slip. The values 1 and 2 are the
        ' ones Load_TemplateView tests Print_type against.
        Dim dtPrint = New DataTable
        dtPrint.Columns.Add("ID", GetType(String))
        dtPrint.Columns.Add("Name", GetType(String))
        dtPrint.Rows.Add("0", "None")
        dtPrint.Rows.Add("1", "A4")
        dtPrint.Rows.Add("2", "Slip")

        cboprinttype.DataSource = dtPrint
        cboprinttype.DisplayMember = "Name"
        cboprinttype.ValueMember = "ID"
        cboprinttype.SelectedValue = "0"

        Dim dtLoc = New DataTable
        ' The culture setting picks the English or Thai name column. It is aliased to locationname
        ' so that DisplayMember and the ORDER BY work for both.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select  locationid , locationnameeng as locationname "
        Else
            strSQL = "select locationid , locationnamethai as locationname "
        End If
        strSQL &= " from lib_location order by locationname "
        db = New DbExecute
        dtLoc = db.GetRows(strSQL)
        If (db.GetError <> "") Then 'AlertError'
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The extra id 0 row stands for an unspecified location. It is appended after the sorted
        ' rows, so it is listed last.
        dtLoc.Rows.Add("0", getMessage("ไม่ระบุ"))
        cboLocation.DataSource = dtLoc
        cboLocation.DisplayMember = "locationname"
        cboLocation.ValueMember = "locationid"
        cboLocation.SelectedValue = CDec(0)

    End Sub

    ''' <summary>
    ''' Returns a template's finance type id by joining it to lib_cirfintype. strTypeid stays ""
    ''' when an exception is raised, and a type id with no lib_cirfintype row matches nothing.
    ''' </summary>
    Public Function GetTemplateType(ByVal invdtemplateid As String) As String
        Dim strTypeid As String = ""
        Dim db As New DbExecute
        Try
            strSQL = " select f.cirfintypeid from lib_cirinvdtemplate t, lib_cirfintype f"
            strSQL &= " where t.cirfintypeid = f.cirfintypeid"
            strSQL &= " and t.cirinvdtempid = :templateid"

            strTypeid = db.GetResult(strSQL, New SQLParam(":templateid", invdtemplateid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strTypeid
    End Function

    ''' <summary>
    ''' Returns the template's first lib_cirinvdtemplate row. It returns Nothing when no row
    ''' matches, when the query reports an error or when an exception is raised, so callers must
    ''' check for Nothing.
    ''' </summary>
    Public Function getTemplateDetail(ByVal invdtemplateid As String) As DataRow
        Dim row As DataRow = Nothing
        Dim dt = New DataTable
        Try
            strSQL = "Select * from lib_cirinvdtemplate where CIRINVDTEMPID = :templateid"

            Dim db = New DbExecute
            dt = db.GetRows(strSQL, New SQLParam(":templateid", invdtemplateid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            If dt.Rows.Count = 0 Then
            ElseIf dt.Rows.Count > 0 Then
                row = dt.Rows(0)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return row

    End Function

    ''' <summary>
    ''' Rebuilds dgvData and dtTemplateData for one template. Load_TemplateView reads dtTemplateData
    ''' afterwards, so this method must run first.
    ''' </summary>
    Private Sub Load_TemplateData(ByVal invdtemplateid As String)     'LoadData'
        dgvData.Rows.Clear()
        ' A fresh table replaces the old one. On a query error the method returns with the grid
        ' left empty.
        dtTemplateData = New DataTable

        Dim db = New DbExecute
        Dim strSQL As String
        Try
            strSQL = "select * from lib_cirinvdtempdata where cirinvdtempid = :templateid order by invdpart, ordertext"
            dtTemplateData = db.GetRows(strSQL, New SQLParam(":templateid", invdtemplateid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Else

                dtTemplateData.DefaultView.Sort = "invdpart ASC, ordertext DESC"
                For Each row As DataRow In dtTemplateData.Rows
                    Dim ChkData As Boolean = False
                    Dim strType As String = ""
                    Dim strKey As String = ""
                    Dim imageKey As Image = Nothing

                    ' A visibletext of "1" marks a shown row: its check value is True and it gets
                    ' the Complete icon. Any other value gets the Down icon.
                    If row("visibletext").ToString() = "1" Then
                        ChkData = True
                        imageKey = My.Resources.Complete16x16
                    Else
                        ChkData = False
                        imageKey = My.Resources.Down16x16
                    End If

                    ' A stored Data value wins. Otherwise queryText is run and its single result
                    ' is used, and with neither the value is empty. PrepareLabel resolves values
                    ' the same way.
                    If row("Data").ToString() = "" Then
                        If (row("queryText").ToString() <> "") Then
                            Select Case UCase(row("Name").ToString())
                                ' For LOCATION and LOCATIONTEL the stored query is a format
                                ' string. Its {0} is replaced by the current LocationID, so "...
                                ' where locationid = {0}" with id 5 becomes "... where locationid
                                ' = 5".
                                Case "LOCATIONTEL", "LOCATION"
                                    strSQL = String.Format(row("queryText").ToString(), BelsaVik.Library.LibConfig.LocationID)
                                Case Else
                                    strSQL = row("queryText").ToString()
                            End Select
                            strType = db.GetResult(strSQL)
                            strSQL = ""
                        Else
                            strType = ""
                        End If
                    Else
                        strType = row("Data").ToString()
                    End If

                    ' invdpart values 1, 2 and 3 are shown as Header, Body and Footer. Any other
                    ' value leaves the section cell empty.
                    Select Case row("invdpart").ToString()
                        Case "1"
                            strKey = "Header"
                        Case "2"
                            strKey = "Body"
                        Case "3"
                            strKey = "Footer"
                        Case Else
                            strKey = ""
                    End Select

                    ' The values are placed by position, so their order must match the grid's
                    ' column order.
                    dgvData.Rows.Add(False, "", imageKey, row("display").ToString(), strType, strKey, ChkData, "", row("INVTEMPDATAID").ToString(), row("INVDPART").ToString())
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the header, body and footer panels from dtTemplateData, which Load_TemplateData
    ''' must already have filled. ViewDisplay True shows resolved values, and False shows the
    ''' Display captions.
    ''' </summary>
    Public Sub Load_TemplateView(ByVal invdtemplateid As String, Optional ByVal ViewDisplay As Boolean = False)
        ClearAndDispose(pnlHeader)
        Try
            ''''''''''''''''''''''''' Header ''''''''''''''''''''''''''''''''
            If Print_type = 1 Then
                Dim headerSize As Size = pnlHeader.Size
                Dim picSize As Size = pnlPic.Size
                picSize.Width = 595

                pnlPic.Size = picSize
            ElseIf Print_type = 2 Then
                Dim headerSize As Size = pnlHeader.Size
                Dim picSize As Size = pnlPic.Size
                picSize.Width = 595

                pnlPic.Size = picSize
            End If

            ' Header rows are those with INVDPART 1. The row whose display is "Logo" becomes a
            ' button in pnlPic, and the rest become labels in pnlHeader.
            Dim drows As DataRow() = dtTemplateData.Select("INVDPART = 1")
            For Each row As DataRow In drows.Reverse()
                If row("display").ToString = "Logo" Then
                    pnlPic.Visible = True
                    ' pnlPic is emptied before the new button goes in, so this path leaves at most
                    ' one logo button there.
                    ClearAndDispose(pnlPic)
                    Dim pnlLbl As New Button
                    Dim VisibleText As Boolean
                    If row("VISIBLETEXT").ToString() = "1" Then
                        VisibleText = True
                    Else
                        VisibleText = False
                    End If

                    pnlLbl = PrepareLogo(row, ViewDisplay, VisibleText)
                    ' btnPic_Click is attached here rather than in PrepareLogo, so a button from
                    ' PrepareLogo reacts to clicks only once it has been added through this
                    ' method.
                    AddHandler pnlLbl.Click, AddressOf btnPic_Click
                    pnlPic.Controls.Add(pnlLbl)
                    pnlPic.Dock = DockStyle.Top
                Else
                    Dim pnlLbl As New Label
                    pnlLbl = PrepareLabel(row, ViewDisplay)
                    pnlHeader.Controls.Add(pnlLbl)
                    ' With DockStyle.Top, a control added later docks above those added earlier,
                    ' so the rows are added last first and the first row shows at the top.
                    pnlLbl.Dock = DockStyle.Top
                End If
            Next

            ''''''''''''''''''''''''' Body ''''''''''''''''''''''''''''''''
            ClearAndDispose(pnlbody)
            ' Body and footer rows are rebuilt the same way from INVDPART 2 and 3.
            drows = dtTemplateData.Select("INVDPART = 2")
            For Each row As DataRow In drows.Reverse()
                Dim pnlLbl As New Label
                pnlLbl = PrepareLabel(row, ViewDisplay)
                pnlbody.Controls.Add(pnlLbl)
                pnlLbl.Dock = DockStyle.Top
            Next

            ''''''''''''''''''''''''' Footer ''''''''''''''''''''''''''''''''
            ClearAndDispose(pnlfooter)
            drows = dtTemplateData.Select("INVDPART = 3")
            For Each row As DataRow In drows.Reverse()
                Dim pnlLbl As New Label
                pnlLbl = PrepareLabel(row, ViewDisplay)
                pnlfooter.Controls.Add(pnlLbl)
                pnlLbl.Dock = DockStyle.Top
            Next
            ' The selected label was released above; the selection goes to its new label of the
            ' same name.
            If CurrentLabel IsNot Nothing Then CurrentLabel = Me.Controls.Find(CurrentLabel.Name, True).OfType(Of Label).FirstOrDefault
        Catch ex As Exception
            ' An exception stops the panels that come after it from being filled.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Empties a panel and disposes its old children. The list keeps references to them because
    ''' Clear only detaches them and leaves the panel's collection empty.
    ''' </summary>
    Private Sub ClearAndDispose(ByVal pnl As Control)
        Dim removed As New List(Of Control)
        For Each c As Control In pnl.Controls
            removed.Add(c)
        Next
        pnl.Controls.Clear()
        For Each c As Control In removed
            c.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Builds one label for a template row. Its Name is the row's INVTEMPDATAID, which lets
    ''' Load_TemplateView find the selected label again by name.
    ''' </summary>
    Public Function PrepareLabel(ByVal row As DataRow, Optional ByVal ViewDisplay As Boolean = False) As Label
        Dim lbl As New Label
        Dim db = New DbExecute
        Dim value As String = ""

        Try
            ' The stored query runs even when ViewDisplay is False, though its result is only
            ' shown when ViewDisplay is True.
            If row("Data").ToString() = "" Then
                If (row("queryText").ToString() <> "") Then
                    Select Case UCase(row("Name").ToString())
                        Case "LOCATIONTEL", "LOCATION"
                            strSQL = String.Format(row("queryText").ToString(), BelsaVik.Library.LibConfig.LocationID)
                        Case Else
                            strSQL = row("queryText").ToString()
                    End Select
                    value = db.GetResult(strSQL)
                Else
                    value = ""
                End If
            Else
                value = row("Data").ToString()
            End If

            If ViewDisplay Then       'if ViewDisplay then show value, else display
                lbl.Text = value
            Else
                lbl.Text = row("Display").ToString
            End If
            lbl.Name = row("INVTEMPDATAID").ToString
            lbl.AutoSize = False
            ' Every label takes the shared labelsize, and AutoSize is off so the text cannot
            ' resize it.
            lbl.Size = labelsize
            ' Rows whose visibletext is not "1" still get a label, only hidden, so a lookup by
            ' name still finds them.
            If row("VISIBLETEXT").ToString() = "1" Then
                lbl.Visible = True
            Else
                lbl.Visible = False
            End If

            ' ALIGN is matched without regard to case: l, c and r map to top-left, top-centre and
            ' top-right, and any other value falls back to top-left.
            Select Case LCase(row("ALIGN").ToString())
                Case "l"
                    lbl.TextAlign = ContentAlignment.TopLeft
                Case "c"
                    lbl.TextAlign = ContentAlignment.TopCenter
                Case "r"
                    lbl.TextAlign = ContentAlignment.TopRight
                Case Else
                    lbl.TextAlign = ContentAlignment.TopLeft
            End Select
            AddHandler lbl.Click, AddressOf Label_Click


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 8, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' After an exception the partly set label is still returned, and the caller adds it.
        Return lbl

    End Function

    ''' <summary>
    ''' Builds the logo button for a template row, and visibleText also shows or hides the whole of
    ''' pnlPic.
    ''' </summary>
    Public Function PrepareLogo(ByVal row As DataRow, Optional ByVal ViewDisplay As Boolean = False, Optional ByVal visibleText As Boolean = True) As Button
        Dim btn As New Button
        Try

            btn.Name = row("INVTEMPDATAID").ToString
            btn.AutoSize = False
            ' Dock Fill lets pnlPic decide the final size once the button is added.
            btn.Dock = DockStyle.Fill
            btn.Size = New Size(245, 70)

            If ViewDisplay Then
                ' An empty Data value, or NO_IMAGE.JPG in any case, means the placeholder.
                ' Otherwise the named file is downloaded from picPath with the same credentials
                ' the logo upload uses.
                If row("Data").ToString() = "" OrElse UCase(row("Data").ToString()) = "NO_IMAGE.JPG" Then
                    btn.Image = My.Resources.no_image
                Else
                    Try
                        Dim myWebClient As New System.Net.WebClient
                        myWebClient.Credentials = New System.Net.NetworkCredential(picUser, picPass)
                        Dim byImage As Byte() = myWebClient.DownloadData(picPath & "/" & row("Data").ToString())
                        Dim stream As New IO.MemoryStream(byImage)
                        Dim myPic As Image = Image.FromStream(stream)

                        ' Downloaded images wider than 50 pixels are passed to ResizeImage with a
                        ' 50x50 size, whereas the logo change handler uses 80 and 60.
                        If myPic.Width > 50 Then myPic = ResizeImage(myPic, New Size(50, 50), True)
                        btn.Image = myPic
                    Catch ex As Exception
                        ' A download or decode failure is shown in a message box, and the button
                        ' is left without an image.
                        MsgBox(ex.Message)
                    End Try
                End If
            Else
                ' With ViewDisplay False the placeholder is shown and no download happens.
                btn.Image = My.Resources.no_image
            End If

            btn.FlatStyle = FlatStyle.Flat
            btn.ForeColor = SystemColors.Window
            btn.BackColor = SystemColors.Window

            ' Unlike PrepareLabel, this match is case-sensitive and has no default, so only a
            ' lowercase l, c or r changes the image alignment.
            Select Case row("Align").ToString()
                Case "l"
                    btn.ImageAlign = ContentAlignment.TopLeft
                Case "c"
                    btn.ImageAlign = ContentAlignment.TopCenter
                Case "r"
                    btn.ImageAlign = ContentAlignment.TopRight
            End Select

            ' Hiding the logo also hides pnlPic, so the docked header leaves no empty space for
            ' it.
            If visibleText Then
                btn.Visible = True
                pnlPic.Visible = True
            Else
                btn.Visible = False
                pnlPic.Visible = False
            End If
            btn.ContextMenuStrip = Me.ContextMenuStrip2
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 9, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return btn

    End Function

End Class
