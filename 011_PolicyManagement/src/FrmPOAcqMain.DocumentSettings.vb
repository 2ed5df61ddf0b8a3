' Keeps the acquisitions form's document templates and print-layout settings in step with the
' Oracle tables for the configured location. Selecting a grid row loads that template and records
' its id in documentid. Update_Document writes the edited text fields back, turning line breaks
' into "<br>" markers. Load_Setting reads the layout row into the numeric controls and the label
' fonts and alignments, sets the shared layout flags such as title_bold and logo_l, then downloads
' the logo through GetPicParameter and sizes it with cm2px. The logo width and height handlers
' reuse cm2px so the preview box follows later edits.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net
Imports BelsaVik
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements ItfAcqDocumentTemplate


#Region "เอกสาร"
    ''' <summary>
    ''' Updates only the row matching both docid and the current LibConfig location, so the same
    ''' docid at another location is untouched. Each value is bound as a parameter. CR LF pairs
    ''' become "&lt;br&gt;" in every text field, and in the body tabs also become "&lt;tab&gt;": a
    ''' two-line body whose second line starts with a tab is stored as
    ''' "line1&lt;br&gt;&lt;tab&gt;line2". Tel and fax go through objClass.ReTextToInsert instead.
    ''' </summary>
    Private Function Update_Document(ByVal docid As String) As Boolean
        Try
            strSQL = "update lib_acqdocumenttemplate set"
            strSQL += " docname= :docname"
            strSQL += ",subject= :subject"
            strSQL += ",body= :body"
            strSQL += ",footer= :footer"
            strSQL += ",patron= :patron"
            strSQL += ",position= :position"
            strSQL += ",tel= :tel"
            strSQL += ",fax= :fax"
            strSQL += " where docid= :docid"
            strSQL += " and locationid= :locationid"

            Dim dbUpdate = New BelsaVik.Database.DbExecute
            dbUpdate.Execute(strSQL, _
                          {New Database.SQLParam(":docname", Regex.Replace(txtDocName.Text, vbCrLf, "<br>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":subject", Regex.Replace(txtSubject.Text, vbCrLf, "<br>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":body", Regex.Replace(Regex.Replace(txtbody.Text, vbCrLf, "<br>"), vbTab, "<tab>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":footer", Regex.Replace(txtfooter.Text, vbCrLf, "<br>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":patron", Regex.Replace(txtPatron.Text, vbCrLf, "<br>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":position", Regex.Replace(txtPosition.Text, vbCrLf, "<br>"), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":tel", objClass.ReTextToInsert(txtTel.Text), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":fax", objClass.ReTextToInsert(txtFax.Text), OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":docid", docid, OracleDbType.Varchar2, 100), _
                           New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)})
            ' Success is judged only by the DbExecute error text being empty.
            If dbUpdate.GetError = "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The user sees a coded message plus the exception text. No return value is assigned
            ' on this path, so the function returns False, the Boolean default.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 9, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Fires whenever the grid selection moves, including when it is cleared. When CurrentRow is
    ''' Nothing, the handler stops after resetting the panel.
    ''' </summary>
    Private Sub dgvDocList_SelectionChanged(sender As Object, e As EventArgs) Handles dgvDocList.SelectionChanged
        Try
            editpanel(pnldata, 0)
            If dgvDocList.CurrentRow Is Nothing Then Exit Sub
            ' DOCID is converted with CInt before loading, so a non-numeric or empty cell throws
            ' and ends in the message box below, with documentid keeping its previous value.
            CurrentDocument(CInt(dgvDocList.CurrentRow.Cells("DOCID").Value.ToString))
            ' This is assigned only after CurrentDocument returns, so documentid names the last
            ' template that loaded without an exception.
            documentid = dgvDocList.CurrentRow.Cells("DOCID").Value.ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 39, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnAddDocLocation_Click(sender As Object, e As EventArgs) Handles btnAddDocLocation.Click
        ' Shows the location dialog modally, so this form waits until it is closed.
        Dim dlg As New DlgAddDocLocation
        If dlg.ShowDialog <> Windows.Forms.DialogResult.None Then
        End If
    End Sub
#End Region

#Region "การตั้งค่าเอกสาร"
    ''' <summary>
    ''' Hooks control_MouseDown to the header panel, records each header child's name and parent in
    ''' a local table, and loads the header logo. Each call attaches one more MouseDown
    ''' subscription, so the handler runs once for every call made.
    ''' </summary>
    Private Sub getControl()
        Dim chk As New DataTable
        chk.Columns.Add("Name")
        chk.Columns.Add("Parent")

        AddHandler pnlHeader.MouseDown, AddressOf control_MouseDown
        For Each c As Control In pnlHeader.Controls
            chk.Rows.Add(c.Name, c.Parent.Name)
        Next

        Dim ms As MemoryStream
        Dim downloadUrl As String

        ' GetPicParameter yields a URL ending in "/logo.jpg", or an empty string if its query
        ' threw.
        downloadUrl = GetPicParameter()
        Try
            If Not downloadUrl.ToLower.StartsWith("http://") AndAlso Not downloadUrl.ToLower.StartsWith("https://") Then
                downloadUrl = "http://" & downloadUrl
            End If
            Dim down = New Net.WebClient()
            ' The whole image is downloaded into memory before it is decoded. Any failure in the
            ' download, decode or resize drops into the empty Catch and leaves the header logo as
            ' it was. Zoom keeps the picture's aspect ratio inside a box sized from the logo
            ' numeric controls.
            ms = New MemoryStream(down.DownloadData(downloadUrl))
            โลโก้หน่วยงาน.Image = Image.FromStream(ms)
            โลโก้หน่วยงาน.SizeMode = PictureBoxSizeMode.Zoom
            โลโก้หน่วยงาน.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the layout row for the current location to the page, envelope, logo and font
    ''' controls and to the title, document-number and date labels, and sets the matching flags for
    ''' other code to read.
    ''' </summary>
    Public Sub Load_Setting()
        strSQL = "select * from lib_acqdocumentsetting where locationid= :locationid"
        Dim dt As New DataTable
        Dim dbExec As New Database.DbExecute
        ' This query and the conversions in the loop are outside any Try, so their exceptions
        ' reach the caller.
        dt = dbExec.GetRows(strSQL, {New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)})

        ' Each row overwrites the one before, so the last row wins. With no row, the controls stay
        ' unchanged. The flags below are only ever set True here, never cleared, so a later call
        ' cannot turn off a flag set by an earlier one.
        For Each dr As DataRow In dt.Rows

            ' CDbl on a DBNull column throws. A NumericUpDown value outside its Minimum or Maximum
            ' throws ArgumentOutOfRangeException. Both escape this method.
            nPageW.Value = CDbl(dr("pageWidth"))
            nPageH.Value = CDbl(dr("pageHeight"))
            nEnvelopeW.Value = CDbl(dr("ENVELOPEWIDTH"))
            nEnvelopeH.Value = CDbl(dr("ENVELOPEHEIGHT"))

            ' Setting these fires the logo ValueChanged handlers, which resize pbLogo. Height is
            ' set first, so the first resize still uses the old width.
            nLogoHeight.Value = CDbl(dr("logoheight"))
            nLogoWidth.Value = CDbl(dr("logowidth"))

            nFontsize.Value = CInt(dr("fontsize"))
            txtFontname.Text = dr("fontname").ToString
            nEnSize.Value = CInt(dr("enfontsize"))
            txtEnFont.Text = dr("enfontname").ToString

            ' These keep the raw column values as Object, with no conversion.
            title_size = dr("titlesize")
            no_size = dr("docnosize")
            date_size = dr("datesize")

            ' The comparison with 1 is late-bound, and any other value, 0 included, leaves the
            ' flag as it was.
            If dr("logoleft") = 1 Then
                logo_l = True
            End If
            If dr("logoright") = 1 Then
                logo_r = True
            End If
            If dr("logocenter") = 1 Then
                logo_c = True
            End If

            ' Alignment is checked left, then center, then right. If several are 1, every matching
            ' flag is set, but the label keeps the last alignment applied: right beats center, and
            ' center beats left.
            If CInt(dr("titleleft")) = 1 Then
                title_l = True
                ชื่อเอกสาร.TextAlign = ContentAlignment.TopLeft
            End If
            If CInt(dr("titlecenter")) = 1 Then
                title_c = True
                ชื่อเอกสาร.TextAlign = ContentAlignment.TopCenter
            End If
            If CInt(dr("titleright")) = 1 Then
                title_r = True
                ชื่อเอกสาร.TextAlign = ContentAlignment.TopRight
            End If
            ' Regular is applied first, so any bold, italic or underline below replaces it.
            If CInt(dr("titleregular")) = 1 Then
                title_reg = True
                ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Regular)
            End If
            ' New Font(font, style) replaces the whole style rather than adding to it, so the last
            ' assignment reached decides the result, and the three blocks always end on the full
            ' combination. For bold=1, italic=0, underline=1, the bold block sets Bold and then
            ' Bold|Underline, the italic block is skipped, and the underline block sets
            ' Bold|Underline again. With all three set, every block ends on Bold|Italic|Underline.
            If CInt(dr("titlebold")) = 1 Then
                title_bold = True
                If CInt(dr("titleitalic")) = 1 Then
                    title_italic = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold)
                End If
                If CInt(dr("titleunderline")) = 1 Then
                    title_under = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Underline)
                End If
                If CInt(dr("titleitalic")) = 1 And CInt(dr("titleunderline")) = 1 Then
                    title_italic = True
                    title_under = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            ' With italic=1, underline=1 and bold=0, this block ends on Italic|Underline. The
            ' underline block below then passes through Underline alone before settling on
            ' Italic|Underline again.
            If CInt(dr("titleitalic")) = 1 Then
                title_italic = True
                If CInt(dr("titlebold")) = 1 Then
                    title_bold = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Italic)
                End If
                If CInt(dr("titleunderline")) = 1 Then
                    title_under = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("titlebold")) = 1 And CInt(dr("titleunderline")) = 1 Then
                    title_bold = True
                    title_under = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            If CInt(dr("titleunderline")) = 1 Then
                title_under = True
                If CInt(dr("titlebold")) = 1 Then
                    title_bold = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Underline)
                Else
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Underline)
                End If
                If CInt(dr("titleitalic")) = 1 Then
                    title_italic = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("titlebold")) = 1 And CInt(dr("titleitalic")) = 1 Then
                    title_italic = True
                    title_under = True
                    ชื่อเอกสาร.Font = New Font(ชื่อเอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If


            ' The document-number label follows the same rules as the title: the last alignment
            ' applied wins, and the three style blocks combine every flagged style.
            If CInt(dr("docnoleft")) = 1 Then
                no_l = True
                เลขที่เอกสาร.TextAlign = ContentAlignment.TopLeft
            End If
            If CInt(dr("docnocenter")) = 1 Then
                no_c = True
                เลขที่เอกสาร.TextAlign = ContentAlignment.TopCenter
            End If
            If CInt(dr("docnoright")) = 1 Then
                no_r = True
                เลขที่เอกสาร.TextAlign = ContentAlignment.TopRight
            End If
            If CInt(dr("docnoregular")) = 1 Then
                no_reg = True
                เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Regular)
            End If
            If CInt(dr("docnobold")) = 1 Then
                no_bold = True
                If CInt(dr("docnoitalic")) = 1 Then
                    no_italic = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold)
                End If
                If CInt(dr("docnounderline")) = 1 Then
                    no_under = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Underline)
                End If
                If CInt(dr("docnoitalic")) = 1 And CInt(dr("docnounderline")) = 1 Then
                    no_italic = True
                    no_under = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            If CInt(dr("docnoitalic")) = 1 Then
                no_italic = True
                If CInt(dr("docnobold")) = 1 Then
                    no_bold = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Italic)
                End If
                If CInt(dr("docnounderline")) = 1 Then
                    no_under = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("docnobold")) = 1 And CInt(dr("docnounderline")) = 1 Then
                    no_bold = True
                    no_under = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            If CInt(dr("docnounderline")) = 1 Then
                no_under = True
                If CInt(dr("docnobold")) = 1 Then
                    no_bold = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Underline)
                Else
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Underline)
                End If
                If CInt(dr("docnoitalic")) = 1 Then
                    no_italic = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("docnobold")) = 1 And CInt(dr("docnoitalic")) = 1 Then
                    no_italic = True
                    no_under = True
                    เลขที่เอกสาร.Font = New Font(เลขที่เอกสาร.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If

            ' The print-date label uses the same alignment order and style combination as the
            ' title and document number.
            If CInt(dr("dateleft")) = 1 Then
                date_l = True
                วันที่พิมพ์.TextAlign = ContentAlignment.TopLeft
            End If
            If CInt(dr("datecenter")) = 1 Then
                date_c = True
                วันที่พิมพ์.TextAlign = ContentAlignment.TopCenter
            End If
            If CInt(dr("dateright")) = 1 Then
                date_r = True
                วันที่พิมพ์.TextAlign = ContentAlignment.TopRight
            End If
            If CInt(dr("dateregular")) = 1 Then
                date_reg = True
                วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Regular)
            End If
            If CInt(dr("datebold")) = 1 Then
                date_bold = True
                If CInt(dr("dateitalic")) = 1 Then
                    date_italic = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold)
                End If
                If CInt(dr("dateunderline")) = 1 Then
                    date_under = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Underline)
                End If
                If CInt(dr("dateitalic")) = 1 And CInt(dr("dateunderline")) = 1 Then
                    date_italic = True
                    date_under = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            If CInt(dr("dateitalic")) = 1 Then
                date_italic = True
                If CInt(dr("datebold")) = 1 Then
                    date_bold = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Italic)
                Else
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Italic)
                End If
                If CInt(dr("dateunderline")) = 1 Then
                    date_under = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("datebold")) = 1 And CInt(dr("dateunderline")) = 1 Then
                    date_bold = True
                    date_under = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If
            If CInt(dr("dateunderline")) = 1 Then
                date_under = True
                If CInt(dr("datebold")) = 1 Then
                    date_bold = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Underline)
                Else
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Underline)
                End If
                If CInt(dr("dateitalic")) = 1 Then
                    date_italic = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Italic Or FontStyle.Underline)
                End If
                If CInt(dr("datebold")) = 1 And CInt(dr("dateitalic")) = 1 Then
                    date_italic = True
                    date_under = True
                    วันที่พิมพ์.Font = New Font(วันที่พิมพ์.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                End If
            End If

        Next

        ' The logo is downloaded again for the settings preview pbLogo, which is stretched to
        ' exactly the configured size rather than zoomed.
        Dim ms As MemoryStream
        Dim downloadUrl As String

        downloadUrl = GetPicParameter()
        Try
            If Not downloadUrl.ToLower.StartsWith("http://") AndAlso Not downloadUrl.ToLower.StartsWith("https://") Then
                downloadUrl = "http://" & downloadUrl
            End If
            Dim down = New Net.WebClient()
            ms = New MemoryStream(down.DownloadData(downloadUrl))
            pbLogo.Image = Image.FromStream(ms)
            pbLogo.SizeMode = PictureBoxSizeMode.StretchImage
            pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
            ' The header logo is docked only when the download above succeeded, because this code
            ' sits in the same Try. Flags are checked left, right, then center, so Fill wins when
            ' several are set.
            If logo_l = True Then
                โลโก้หน่วยงาน.Dock = DockStyle.Left
            End If
            If logo_r = True Then
                โลโก้หน่วยงาน.Dock = DockStyle.Right
            End If
            If logo_c = True Then
                โลโก้หน่วยงาน.Dock = DockStyle.Fill
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Multiplies centimetres by a fixed factor. For example, 2 cm gives 75.5905…, which becomes 76
    ''' when the caller narrows the Double to Integer for Size.
    ''' </summary>
    Private Function cm2px(cm As Double) As Double
        cm2px = cm * 37.795275593333
    End Function


    ''' <summary>
    ''' Reads the download base for the 'Logo' group, matching the group name without regard to
    ''' case, and appends "/logo.jpg". If the query throws, it returns an empty string.
    ''' </summary>
    Private Function GetPicParameter() As String
        Dim vals As String = ""
        Dim dbExecParam As New Database.DbExecute
        Try

            strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Logo')"
            vals = dbExecParam.GetResult(strSQL) & "/logo.jpg"
            GetPicParameter = vals
        Catch ex As Exception
            GetPicParameter = ""
        End Try
    End Function


    ''' <summary>
    ''' Both handlers compute the size from both controls, so a change to either control gives the
    ''' same preview size.
    ''' </summary>
    Private Sub nLogoWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nLogoWidth.ValueChanged
        pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
    End Sub

    Private Sub nLogoHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nLogoHeight.ValueChanged
        pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
    End Sub

#End Region

End Class
