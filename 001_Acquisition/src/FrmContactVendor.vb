' Builds a request for quotation for a set of acquisition items and sends it to vendors the user
' ticks in a grid. The constructor receives the item IDs twice: as a comma-joined string for SQL
' IN lists, and as an ArrayList that is walked one ID at a time. It fills the vendor grid,
' prefills the letter fields from a document template and loads the item grid; in expand mode it
' also collects earlier quotation IDs into QTIDList. On save, Select_VendorList fills VDList, and
' Insert_Quotation writes the header, item and send rows for each vendor, offers print or email,
' and sets the items' PROCESSID to 401. The caller reads the outcome from DialogResult: OK after a
' save, Retry after cancel.
Imports System.Text.RegularExpressions

Public Class FrmContactVendor
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition

    ''' <summary>
    ''' Selects how the constructor loads items: m_new loads them with status 4, and expand loads
    ''' them with status 401 and gathers their earlier quotations. edit has no branch, so no items
    ''' are loaded for it.
    ''' </summary>
    Public Enum QTMode
        m_new = 0
        edit = 1
        expand = 2
    End Enum

    ''' <summary>
    ''' Second segment of the error codes shown in message boxes, as in
    ''' "06.&lt;formID&gt;.&lt;method&gt;.1".
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmContactVendor
    Private _parentPanel As System.Windows.Forms.Panel
    Dim strSQL As String = ""
    Private objResource As New Resource
    Dim objClass As New AcqClass
    Dim objQuotation As New Quotation
    Dim VDCODE As String = ""
    Dim itemList As ArrayList = New ArrayList
    Dim itemStr As String = ""
    Dim VDList As ArrayList = New ArrayList
    Dim listItems As ArrayList = New ArrayList
    Dim strItemList As String = ""
    Dim strVendorList As String = ""
    ''' <summary>
    ''' DocDt first holds the template row that dtpEnd_ValueChanged reads to redo [DUEDATE]. The
    ''' email branch of Insert_Quotation later replaces it with the generated document.
    ''' </summary>
    Private ItemDt As DataTable = New DataTable("AcqItem")
    Private DocDt As DataTable = New DataTable("Document")
    Private VendorDt As DataTable = New DataTable("Vendor")
    Private filename As String = ""
    Private modeText As String = ""
    Dim objDoc As AcqDocumentClass = New AcqDocumentClass

    ''' <summary>
    ''' Filled only in expand mode by the constructor. Insert_Quotation reads it to set qtflag=2 on
    ''' the older quotation-list rows for these items.
    ''' </summary>
    Dim QTIDList As ArrayList = New ArrayList

    ''' <summary>
    ''' Set once in the constructor and read by Insert_Quotation to decide whether older quotation
    ''' rows are flagged.
    ''' </summary>
    Private Mode As QTMode

    Public Sub New(ByVal strList As String, ByVal list As ArrayList, ByVal _mode As QTMode)

        ' This call is required by the designer.
        InitializeComponent()

        ' list holds each item ID on its own and strList holds the same IDs joined by commas, as
        ' in "12,15,20". The joined form goes straight into IN (...) clauses, so it must not be
        ' empty.
        itemList = list
        itemStr = strList
        Call Load_Vendor("")
        ' The template fills [DUEDATE] from whatever dtpEnd holds at this point. If setting dtpEnd
        ' below changes the value, dtpEnd_ValueChanged fills title and body again from DocDt with
        ' the new date.
        Call Load_QuotationTemplate()
        ' Shows a preview number only. Insert_Quotation calls Gen_QTID again and writes that value
        ' into txtQuoNo.
        txtQuoNo.Text = objQuotation.Gen_QTID
        ' Due date defaults to a week after today's local date. btnSave_Click rejects any date
        ' that is not later than the server date.
        dtpEnd.Value = Date.Now.Date.AddDays(7)
        Me.Mode = _mode
        If Me.Mode = QTMode.m_new Then
            Call Load_ACQITEM(strList, 4)
        ElseIf Me.Mode = QTMode.expand Then
            ' 401 is the PROCESSID that Insert_Quotation gives items after sending, so expand mode
            ' loads items that were already sent out for quotation.
            Call Load_ACQITEM(strList, 401)
            Try
                Dim dbExec As New BelsaVik.Database.DbExecute
                Dim res As New DataTable
                ' Collects each distinct quotation whose item list holds any of the given items.
                ' Two quotations covering the same item give two entries, not one per item.
                strSQL = "select distinct q.qtid from lib_acqquotation q,lib_acqquotationlist ql"
                strSQL &= " where q.qtid=ql.qtid"
                strSQL &= " and ql.acqitemid in (" & itemStr & ")"
                res = dbExec.GetRows(strSQL)
                ' A database error is reported through GetError rather than an exception. In that
                ' case QTIDList stays empty and no older rows get flagged on save.
                If dbExec.GetError = "" Then
                    If res.Rows.Count > 0 Then

                        For j As Integer = 0 To res.Rows.Count - 1
                            QTIDList.Add(res.Rows(j)("qtid").ToString)
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", _
                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lets the caller read which mode the form was opened in.
    ''' </summary>
    Public ReadOnly Property QType As QTMode
        Get
            Return Mode
        End Get
    End Property

    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the letter fields from a stored quotation. Each row overwrites the fields, so the last
    ''' row wins, while QUNUMBER is always taken from row 0. A flag text of "1" checks the matching
    ''' radio button.
    ''' </summary>
    Private Sub Load_Quotation(ByVal qtid As Integer)
        Try
            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim result As New DataTable
            strSQL = "select * from lib_acqquotation"
            strSQL &= " where qtid=" & qtid
            result = dbExec.GetRows(strSQL)
            If result Is Nothing OrElse result.Rows.Count = 0 Then Exit Sub
            For i As Integer = 0 To result.Rows.Count - 1
                txtQuoNo.Text = result.Rows(0).Item("QUNUMBER").ToString
                txtTitle.Text = result.Rows(i).Item("QTSUBJECT").ToString
                txtBody.Text = result.Rows(i).Item("QTBODY").ToString
                txtFooter.Text = result.Rows(i).Item("QTFOOTER").ToString
                txtPatron.Text = result.Rows(i).Item("QTPATRON").ToString
                txtPosition.Text = result.Rows(i).Item("QTPOSITION").ToString
                txtTel.Text = result.Rows(i).Item("QTTEL").ToString
                txtFax.Text = result.Rows(i).Item("QTFAX").ToString
                If result.Rows(i).Item("PRINTFLAG").ToString = "1" Then
                    rdbDocument.Checked = True

                Else
                    rdbDocument.Checked = False
                End If
                If result.Rows(i).Item("SENDMAILFLAG").ToString = "1" Then
                    rdbEmail.Checked = True

                Else
                    rdbEmail.Checked = False
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_QuotationTemplate()
        Try
            Dim dbExec As New BelsaVik.Database.DbExecute

            ' Culture "en" selects template DOCID 202 and any other culture selects 102, both
            ' limited to the configured location.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT DOCID, SUBJECT, BODY, FOOTER,PATRON,POSITION,TEL,FAX"
                strSQL &= " FROM LIB_ACQDOCUMENTTEMPLATE"
                strSQL &= " WHERE DOCID=202 and locationid=" + BelsaVik.Library.LibConfig.LocationID
            Else
                strSQL = "SELECT DOCID, SUBJECT, BODY, FOOTER,PATRON,POSITION,TEL,FAX"
                strSQL &= " FROM LIB_ACQDOCUMENTTEMPLATE"
                strSQL &= " WHERE DOCID=102 and locationid=" + BelsaVik.Library.LibConfig.LocationID
            End If

            DocDt = dbExec.GetRows(strSQL)
            ' If more than one template row matches, the loop leaves the last row's text in the
            ' fields.
            If DocDt.Rows.Count <> 0 Then
                For i As Integer = 0 To DocDt.Rows.Count - 1

                    ' [DUEDATE] is replaced before tags are stripped, then each <...> tag becomes
                    ' a line break. For example "Due [DUEDATE]<br>Thanks" gives the long form of
                    ' the date, a new line, then "Thanks".
                    txtTitle.Text = Regex.Replace(DocDt.Rows(i).Item("SUBJECT").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", vbNewLine)
                    txtBody.Text = Regex.Replace(DocDt.Rows(i).Item("BODY").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", vbNewLine)
                    txtFooter.Text = Regex.Replace(DocDt.Rows(i).Item("FOOTER").ToString, "<[^>]*>", vbNewLine)
                    ' [OFFICER] becomes the logged-in user's name and [LOCATION] the name of the
                    ' configured location. Both are replaced after tag stripping.
                    txtPatron.Text = Replace(Regex.Replace(DocDt.Rows(i).Item("PATRON").ToString, "<[^>]*>", vbNewLine), "[OFFICER]", objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID))
                    txtPosition.Text = Regex.Replace(DocDt.Rows(i).Item("POSITION").ToString, "<[^>]*>", vbNewLine)
                    txtPosition.Text = Replace(txtPosition.Text, "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID))

                    ' Telephone and fax are copied as stored, with no tag stripping.
                    txtTel.Text = DocDt.Rows(i).Item("TEL").ToString
                    txtFax.Text = DocDt.Rows(i).Item("FAX").ToString

                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_ACQITEM(ByVal list As String, ByVal status As Integer)
        Try
            ' Each item becomes one grid row. The first column is a 1-based number that
            ' dgvSuggestion_RowPrePaint keeps current. The price text goes through CDbl and is
            ' shown with grouping and two decimals, so 1234.5 becomes "1,234.50". An empty or
            ' non-numeric price throws, and the rows already added stay in the grid.
            ItemDt = objResource.QueryAcqItemByACQITEMIDCount(status, list)
            If ItemDt Is Nothing OrElse ItemDt.Rows.Count = 0 Then Exit Sub
            With ItemDt
                For i As Integer = 0 To ItemDt.Rows.Count - 1

                    dgvSuggestion.Rows.Add((i + 1).ToString, _
                                          .Rows(i)("acqbibid").ToString, _
                                          .Rows(i)("itemTitle").ToString, _
                                          .Rows(i)("ISBN").ToString, _
                                          .Rows(i)("VDNAME").ToString, _
                                          .Rows(i)("year").ToString, _
                                          .Rows(i)("edition").ToString, _
                                          CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), _
                                          .Rows(i)("qty").ToString)

                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", _
               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub Load_Vendor(ByVal key As String)
        Try
            Dim dbExec As New BelsaVik.Database.DbExecute

            ' Under "en" nvl prefers the English name and falls back to the Thai one when it is
            ' null; otherwise the order is reversed. The address always comes from the Thai
            ' column.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT VDID,nvl(VDNAMEENG,VDNAMETH) as VDNAME,VDADDRTH as VDADDR,"
            Else
                strSQL = "SELECT VDID,nvl(VDNAMETH,VDNAMEENG) as VDNAME,VDADDRTH as VDADDR,"
            End If


            strSQL &= " VDPROVINCE,VDCOUNTRY,VDPOSTCODE,VDTEL,VDFAX,VDUSERNAME,VDPASSWORD,"
            strSQL &= " VDLICENSE,VDMAIL,VDWEBSITE,VDCONTACTLANG,VDBLACKLISTFLAG,VDCODE,"
            strSQL &= " VDCONTECTPERSON,VDREGDATE"
            strSQL &= " FROM LIB_ACQVENDOR"
            ' Excludes vendor 0 and any vendor whose VENDORFLAG is not 1.
            strSQL &= " WHERE VDID <> 0"
            strSQL &= " AND VENDORFLAG=1"

            ' An empty key lists every vendor. Otherwise the match is a case-insensitive substring
            ' test on either name, with single quotes doubled inside the literal.
            If key.Length <> 0 Then
                strSQL &= " AND (LOWER(VDNAMETH) LIKE '%" & Replace(key.ToLower, "'", "''") & "%' OR LOWER(VDNAMEENG) LIKE '%" & Replace(key.ToLower, "'", "''") & "%')"
            End If
            strSQL &= " ORDER BY VDNAME"

            VendorDt = dbExec.GetRows(strSQL)
            ' When nothing matches, the grid keeps its previous DataSource and only a message is
            ' shown.
            If VendorDt.Rows.Count > 0 Then
                dgvVendor.DataSource = VendorDt
            Else
                MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the vendor's contact person as a single value through GetResult. Insert_Quotation
    ''' uses it to fill txtTo for each vendor.
    ''' </summary>
    Private Function Get_VDContact(ByVal vdid As String) As String
        Dim result As String

        Try
            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim res As String = ""
            strSQL = "select VDCONTECTPERSON from lib_acqvendor where vdid =" & vdid & ""
            res = dbExec.GetResult(strSQL)
            result = res

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Try
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True only when every statement runs without throwing. In expand mode it first flags
    ''' the older list rows. Then, per vendor, it inserts a header, one list row per item and a send
    ''' record, and may open the print or email dialog. Finally it moves all items to PROCESSID 401.
    ''' </summary>
    Private Function Insert_Quotation() As Boolean
        ' Generated once before the vendor loop, so the header, list and send rows for every
        ' vendor carry this same QTID.
        Dim QTID As String = objQuotation.Gen_QTID
        Dim QUNUMBER As String = objClass.ReTextToInsert(txtQuoNo.Text)
        ' Creation and print dates both come from the server date as yyyyMMdd text.
        Dim CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim PRINTDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim QTSUBJECT As String = objClass.ReTextToInsert(txtTitle.Text)
        Dim QTBODY As String = objClass.ReTextToInsert(txtBody.Text)
        Dim QTFOOTER As String = objClass.ReTextToInsert(txtFooter.Text)
        Dim QTPATRON As String = objClass.ReTextToInsert(txtPatron.Text)
        Dim QTPOSITION As String = objClass.ReTextToInsert(txtPosition.Text)
        Dim QTTEL As String = objClass.ReTextToInsert(txtTel.Text)
        Dim QTFAX As String = objClass.ReTextToInsert(txtFax.Text)
        Dim QTENDDATE As String = dtpEnd.Value.ToString("yyyyMMdd")
        Dim QUTO As String = objClass.ReTextToInsert(txtTo.Text)
        ' The header is inserted with QTFLAG 0, OFFICERID 1 and QTTEMPID 1. PRINTFLAG and
        ' SENDMAILFLAG are not among the inserted columns; they are set later from the dialogs'
        ' results.
        Dim QTFLAG As Integer = 0
        Dim PRINTFLAG As Integer = 0
        If rdbDocument.Checked Then
            PRINTFLAG = 1
        End If
        Dim SENDMAILFLAG As Integer = 0
        If rdbEmail.Checked Then
            SENDMAILFLAG = 1
        End If
        Dim OFFICERID As Integer = 1
        Dim qttempid As Integer = 1
        Dim SENDDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim SENDTIME As String = objClass.GetServerTime
        Dim dbExec As New BelsaVik.Database.DbExecute
        Try
            If Mode = QTMode.expand Then
                ' Runs one update per pair. For example, 2 older quotations and 3 items give 6
                ' statements, each setting qtflag=2 where that pair exists.
                For Each oldQtid As String In QTIDList
                    For Each itemid As String In itemList
                        strSQL = " update lib_acqquotationlist set qtflag=2"
                        strSQL &= " where acqitemid in (" & itemid.ToString & ")"
                        strSQL &= " and qtid in (" & oldQtid.ToString & ")"
                        dbExec.Execute(strSQL)
                    Next
                Next
            End If
            For Each vdid As String In VDList
                ' The form's number and To fields are rewritten for each vendor, so afterwards
                ' they show the last vendor's values.
                txtQuoNo.Text = QTID
                QUNUMBER = objClass.ReTextToInsert(txtQuoNo.Text)
                QUTO = Get_VDContact(vdid.ToString)
                txtTo.Text = QUTO
                strSQL = "INSERT INTO LIB_ACQQUOTATION"
                strSQL &= "(QTID, QUNUMBER, CREATEDATE, PRINTDATE,QTSUBJECT,QTBODY,QTFOOTER"
                strSQL &= " ,QTENDDATE, QTFLAG, OFFICERID , QTTEMPID"
                strSQL &= ",QTPATRON,QTPOSITION,QTTEL,QTFAX)"
                strSQL &= " VALUES("
                ' QTID goes in unquoted as a number, while text fields are wrapped in single
                ' quotes after passing through ReTextToInsert.
                strSQL &= QTID & ""
                strSQL &= ",'" & QUNUMBER & "'"
                strSQL &= ",'" & CREATEDATE & "'"
                strSQL &= ",'" & PRINTDATE & "'"
                strSQL &= ",'" & QTSUBJECT & "'"
                strSQL &= ",'" & QTBODY & "'"
                strSQL &= ",'" & QTFOOTER & "'"
                strSQL &= ",'" & QTENDDATE & "'"
                strSQL &= "," & QTFLAG
                strSQL &= "," & OFFICERID
                strSQL &= "," & qttempid
                strSQL &= ",'" & QTPATRON & "'"
                strSQL &= ",'" & QTPOSITION & "'"
                strSQL &= ",'" & QTTEL & "'"
                strSQL &= ",'" & QTFAX & "'"
                strSQL &= ")"

                dbExec.Execute(strSQL)

                ' Every item is listed under the quotation with QTFLAG 0. Older rows marked 2
                ' above are how expand mode sets prior quotations apart.
                For Each itemid As String In itemList
                    strSQL = "INSERT INTO LIB_ACQQUOTATIONLIST(QTID, ACQITEMID,QTFLAG)"
                    strSQL &= " VALUES("
                    strSQL &= QTID & ""
                    strSQL &= "," & itemid

                    strSQL &= ",0)"
                    dbExec.Execute(strSQL)

                Next


                ' Records that this QTID went to this vendor, stamped with server date and time.
                strSQL = "INSERT INTO LIB_ACQSENDQUO(QTID, VDID,SENDDATE,SENDTIME,QTFLAG)"
                strSQL &= " VALUES("
                strSQL &= QTID & ""
                strSQL &= "," & vdid
                strSQL &= ",'" & SENDDATE & "'"
                strSQL &= ",'" & SENDTIME & "'"

                strSQL &= ",0"
                strSQL &= ")"
                dbExec.Execute(strSQL)

                ' The print path asks GetDocument for the EN or TH quotation layout, picked by
                ' culture. _PrintStatus is written to the header only when the dialog returns OK.
                ' The update matches by QTID alone, so it covers every header row with that QTID.
                If rdbDocument.Checked Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim dtQuotation As DataTable = New DataTable
                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        dtQuotation = objDoc.GetDocument("quotation", "quotation-EN", True, QTID, vdid.ToString, 0, "", acqSort.Defaultvalue)
                    Else
                        dtQuotation = objDoc.GetDocument("quotation", "quotation-TH", True, QTID, vdid.ToString, 0, "", acqSort.Defaultvalue)
                    End If
                    Dim frmshowDoc As New FrmShowDocument(dtQuotation, FrmShowDocument.Doc.quo)
                    If frmshowDoc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        strSQL = "update  LIB_ACQQUOTATION set"
                        strSQL &= " printflag=" & frmshowDoc._PrintStatus
                        strSQL &= " where qtid=" & QTID
                        dbExec.Execute(strSQL)
                    End If
                    frmshowDoc.Dispose()
                    Me.Cursor = Cursors.Default
                ElseIf rdbEmail.Checked Then
                    Me.Cursor = Cursors.WaitCursor
                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        ' Replaces DocDt, the template table that dtpEnd_ValueChanged reads.
                        DocDt = objDoc.GetDocument("quotation", "quotation-EN", False, QTID, vdid.ToString, 0, "", acqSort.Defaultvalue)
                    Else
                        DocDt = objDoc.GetDocument("quotation", "quotation-TH", False, QTID, vdid.ToString, 0, "", acqSort.Defaultvalue)
                    End If

                    Dim frmShowEmail As New FrmShowEmail(DocDt, FrmShowEmail.EmailType.quo)
                    If frmShowEmail.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        strSQL = "update  LIB_ACQQUOTATION set"
                        strSQL &= " SENDMAILFLAG=" & frmShowEmail._SendStatus
                        strSQL &= " where qtid=" & QTID
                        dbExec.Execute(strSQL)
                    End If
                    frmShowEmail.Dispose()
                    Me.Cursor = Cursors.Default
                End If
            Next
            ' Runs once after all vendors, moving every item to PROCESSID 401, the status expand
            ' mode loads by.
            strSQL = "UPDATE LIB_ACQITEM SET"
            strSQL &= " PROCESSID=401"
            strSQL &= " WHERE ACQITEMID IN (" & itemStr & ")"
            dbExec.Execute(strSQL)
            Return True
        Catch ex As Exception
            ' Restores the cursor because an exception inside a print or email branch skips its
            ' own reset.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' Closes the connection whether the method returned True, False or threw.
            dbExec.CloseConn(Nothing)
        End Try
    End Function
    ''' <summary>
    ''' The checks run in order: at least one ticked vendor, then a future due date, then a
    ''' confirmation. The form closes with OK only when Insert_Quotation returns True; otherwise it
    ''' stays open with the entries kept.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call Select_VendorList()
        If VDList.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกตัวแทนจำหน่ายที่ต้องการส่งใบเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Both sides are fixed-width yyyyMMdd strings, so text order equals date order. A due date
        ' equal to today's server date is rejected; it must be at least one day later.
        If dtpEnd.Value.ToString("yyyyMMdd") <= BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(getMessage("กำหนดวันสิ้นสุดการเสนอราคาเป็นวันที่ล่วงหน้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        If MessageBox.Show(getMessage("ยืนยันการบันทึกใบขอเสนอราคา"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Insert_Quotation() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps column 0 numbered 1, 2, 3 by row position even after sorting or removing rows.
    ''' </summary>
    Private Sub dgvSuggestion_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvSuggestion.RowPrePaint
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(dgvSuggestion.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvSuggestion.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Rebuilds VDList from scratch on each call. A row counts when its checkbox column holds True
    ''' and its ColVDID is non-empty; CBool of an unset cell gives False.
    ''' </summary>
    Private Sub Select_VendorList()
        VDList = New ArrayList()
        For Each r As DataGridViewRow In dgvVendor.Rows
            If CBool(r.Cells(0).Value) And r.Cells("ColVDID").Value.ToString.Length > 0 Then
                VDList.Add(r.Cells("ColVDID").Value.ToString)
            End If
        Next


    End Sub

#Region " Vendor List "
    ''' <summary>
    ''' Sets every checkbox in the grid to match ckbAll. DoEvents after each row keeps the form
    ''' repainting during long lists.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvVendor.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then

                    For i As Integer = 0 To dgvVendor.RowCount - 1
                        dgvVendor.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvVendor.RowCount - 1

                        dgvVendor.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch er As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only rebuilds VDList.
    ''' </summary>
    Private Sub Create_QuotationDocument()
        Call Me.Select_VendorList()

    End Sub


    ''' <summary>
    ''' Retry lets the caller tell a cancel apart from a completed save, which returns OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds title and body from row 0 of DocDt with the new due date, which overwrites any
    ''' manual edits to those two fields.
    ''' </summary>
    Private Sub dtpEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged
        If DocDt Is Nothing OrElse DocDt.Rows.Count = 0 Then Exit Sub
        txtTitle.Text = Regex.Replace(DocDt.Rows(0).Item("SUBJECT").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", vbNewLine)
        txtBody.Text = Regex.Replace(DocDt.Rows(0).Item("BODY").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", vbNewLine)
    End Sub

    ''' <summary>
    ''' A click anywhere in the grid flips the tick on the current row, so the user does not need to
    ''' hit the checkbox cell itself.
    ''' </summary>
    Private Sub dgvVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVendor.Click
        If dgvVendor.RowCount > 0 Then
            If CBool(dgvVendor.CurrentRow.Cells("ColCheck").Value) Then
                dgvVendor.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvVendor.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected vendor's contact in txtTo. Exceptions are swallowed, for example when
    ''' there is no current row while the grid is empty or rebinding.
    ''' </summary>
    Private Sub dgvVendor_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVendor.SelectionChanged
        Try
            txtTo.Text = dgvVendor.CurrentRow.Cells("ColVDCONTECTPERSON").Value.ToString
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid filtered by the search text; an empty box lists all vendors again.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call Load_Vendor(objClass.ReTextToInsert(txtSearch.Text))
    End Sub

    ''' <summary>
    ''' Column 1 holds the row number here because column 0 is the checkbox.
    ''' </summary>
    Private Sub dgvVendor_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvVendor.RowPrePaint
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(dgvVendor.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgvVendor.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Enter runs the same search as btnSearch, with a wait cursor during the query.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Call Load_Vendor(objClass.ReTextToInsert(txtSearch.Text))
                Me.Cursor = Cursors.Default
        End Select
    End Sub
#End Region

End Class
