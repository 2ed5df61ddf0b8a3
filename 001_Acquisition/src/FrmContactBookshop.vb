' Builds a dialog that sends quotation requests for a given set of acquisition items to selected
' bookshops. The constructor generates a quotation number, fills the vendor grid, loads the
' culture-specific letter template and lists the items. The item id list is kept in _ACQBIBID for
' later use. The user ticks vendors, optionally filters them by name, and sets a due date that is
' substituted into the template text. On save, each ticked vendor gets its own generated document,
' previewed one at a time, and then the form closes.
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Net
Imports BelsaVik.Forms
Imports System.Text
Imports BelsaVik.Library
Imports BelsaVik

Public Class FrmContactBookshop
    Inherits _inheritForm
    ''' <summary>
    ''' Part of the "06.formID.x.1" code shown in each error message; the third part tells which
    ''' loader failed (5 vendors, 3 template, 4 items).
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmContactBookshop
    Dim strSQL As String = ""
    Dim BookshopDt As DataTable
    Dim objClass As New AcqClass
    Dim objBF As New BookFair
    Dim objDoc As New AcqDocumentClass
    Dim objQuotation As New Quotation
    Dim DocDt As DataTable
    Dim ItemDt As DataTable
    ''' <summary>
    ''' Item status filter handed to Load_ACQITEM from the constructor.
    ''' </summary>
    Dim status As String = "2"

    Public Sub New(ByVal strList As String)
        InitializeComponent()
        ' The quotation number is generated once per form and shared by every vendor document
        ' printed in btnSave_Click.
        txtQuoNo.Text = objQuotation.Gen_QTID
        Load_Bookshop("")
        Load_QuotationTemplate()
        ' Runs after the template is loaded, so when this changes the picker's value,
        ' dtpEnd_ValueChanged re-renders title and body with the new due date.
        dtpEnd.Value = Date.Now.Date.AddDays(1)
        ' Stored before saving because btnSave_Click passes this same id list to GetDocument for
        ' every vendor.
        Me._ACQBIBID = strList
        Load_ACQITEM(strList, status)
    End Sub
    Private Sub Load_Bookshop(ByVal key As String)
        Try
            Dim objDb As New DbExecute
            ' The name column falls back to the other language when the preferred one is null, and
            ' the result is aliased as VDNAME so both branches sort and bind the same way.
            If (LocalSettings.Default.SysCulture.ToString = "en") Then
                strSQL = "SELECT VDID,nvl(VDNAMEENG,VDNAMETH) as VDNAME,VDADDRTH as VDADDR,"
            Else
                strSQL = "SELECT VDID,nvl(VDNAMETH,VDNAMEENG) as VDNAME,VDADDRTH as VDADDR,"
            End If
            strSQL &= " VDPROVINCE,VDCOUNTRY,VDPOSTCODE,VDTEL,VDFAX,VDUSERNAME,VDPASSWORD,"
            strSQL &= " VDLICENSE,VDMAIL,VDWEBSITE,VDCONTACTLANG,VDBLACKLISTFLAG,VDCODE,"
            strSQL &= " VDCONTECTPERSON,VDREGDATE"
            strSQL &= " FROM LIB_ACQVENDOR"
            ' Only rows flagged as bookshops are listed, and vendor id 0 is excluded.
            strSQL &= " WHERE VDID <> 0"
            strSQL &= " AND BOOKSHOPFLAG=1"
            If key.Length <> 0 Then
                ' The key is lowercased and single quotes are doubled, so a search for O'Brien
                ' becomes LIKE '%o''brien%' and matches either the Thai or the English name.
                strSQL &= " AND (LOWER(VDNAMETH) LIKE '%" & Replace(key.ToLower, "'", "''") & "%'" & " OR LOWER(VDNAMEENG) LIKE '%" & Replace(key.ToLower, "'", "''") & "%')"
            End If
            strSQL &= " ORDER BY VDNAME"

            BookshopDt = objDb.GetRows(strSQL)
            ' Both an empty result and a null result just clear the grid, leaving no stale vendors
            ' from an earlier search.
            If BookshopDt Is Nothing OrElse BookshopDt.Rows.Count = 0 Then
                dgvVendor.Rows.Clear()
            Else
                dgvVendor.Rows.Clear()
                With BookshopDt
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The first cell is the check column, seeded as the string "False", which
                        ' Select_VendorList converts back with CType. The second cell is a 1-based
                        ' row number, and VDNAME is written into two columns.
                        dgvVendor.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("VDCODE").ToString, .Rows(i)("VDID").ToString, .Rows(i)("VDNAME").ToString, .Rows(i)("VDMAIL").ToString, .Rows(i)("VDNAME").ToString, .Rows(i)("VDWEBSITE").ToString, .Rows(i)("VDADDR").ToString, .Rows(i)("VDPROVINCE").ToString, .Rows(i)("VDCOUNTRY").ToString, .Rows(i)("VDPOSTCODE").ToString, .Rows(i)("VDTEL").ToString(), .Rows(i)("VDFAX").ToString(), .Rows(i)("VDUSERNAME").ToString(), .Rows(i)("VDPASSWORD").ToString(), .Rows(i)("VDLICENSE").ToString(), .Rows(i)("VDCONTACTLANG").ToString, .Rows(i)("VDBLACKLISTFLAG").ToString, .Rows(i)("VDCONTECTPERSON").ToString, .Rows(i)("VDREGDATE").ToString)
                    Next
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub Load_QuotationTemplate()
        Try
            Dim objDb As New DbExecute
            If (LocalSettings.Default.SysCulture.ToString = "en") Then
                strSQL = "SELECT DOCID, SUBJECT, BODY, FOOTER,PATRON,POSITION,TEL,FAX"
                strSQL &= " FROM LIB_ACQDOCUMENTTEMPLATE"
                ' The English culture selects a different template DOCID from the Thai branch, and
                ' both are limited to the current location.
                strSQL &= " WHERE DOCID=202 and locationid=" & Library.LibConfig.LocationID
            Else
                strSQL = "SELECT DOCID, SUBJECT, BODY, FOOTER,PATRON,POSITION,TEL,FAX"
                strSQL &= " FROM LIB_ACQDOCUMENTTEMPLATE"
                strSQL &= " WHERE DOCID=102 and locationid=" & Library.LibConfig.LocationID
            End If
            DocDt = objDb.GetRows(strSQL)
            If DocDt.Rows.Count <> 0 Then
                For i As Integer = 0 To DocDt.Rows.Count - 1
                    With DocDt
                        ' [DUEDATE] is replaced first, then every HTML tag is swapped for CRLF.
                        ' For example, "Due<br>[DUEDATE]" becomes "Due", a line break, and the
                        ' long-date text.
                        txtTitle.Text = System.Text.RegularExpressions.Regex.Replace(.Rows(i)("SUBJECT").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", "" & Chr(13) & Chr(10))
                        txtBody.Text = System.Text.RegularExpressions.Regex.Replace(.Rows(i)("BODY").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", "" & Chr(13) & Chr(10))
                        txtFooter.Text = System.Text.RegularExpressions.Regex.Replace(.Rows(i)("FOOTER").ToString, "<[^>]*>", "" & Chr(13) & Chr(10))
                        '######  ใบเสนอราคา
                        txtPatron.Text = Replace(System.Text.RegularExpressions.Regex.Replace(.Rows(i)("PATRON").ToString, "<[^>]*>", "" & Chr(13) & Chr(10)), "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
                        txtPosition.Text = System.Text.RegularExpressions.Regex.Replace(.Rows(i)("POSITION").ToString, "<[^>]*>", "" & Chr(13) & Chr(10))
                        ' A second pass fills [LOCATION] in the already stripped position text.
                        txtPosition.Text = Replace(txtPosition.Text, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
                        txtTel.Text = .Rows(i)("TEL").ToString
                        txtFax.Text = .Rows(i)("FAX").ToString
                    End With
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub Load_ACQITEM(ByVal list As String, ByVal status As String)
        Try
            ' The constant arguments are passed unchanged, so the selection depends only on the
            ' status and the id list supplied by the constructor.
            ItemDt = objBF.QueryAcqItemGroup(status, list, 0, "", "9999", "9999", "9999", "9999", "", "", "9999", "9999", True, "", acqSort.Defaultvalue)

            If ItemDt Is Nothing OrElse ItemDt.Rows.Count = 0 Then
            Else
                With ItemDt
                    For i As Integer = 0 To ItemDt.Rows.Count - 1
                        ' get publisher
                        Me.dgvSuggestion.Rows.Add((i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("itemTitle").ToString, .Rows(i)("ISBN").ToString, .Rows(i)("publisher").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString)
                    Next i
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The search text is passed through ReTextToInsert before Load_Bookshop applies its own
        ' quote doubling.
        Load_Bookshop(objClass.ReTextToInsert(txtSearch.Text))
    End Sub
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                Cursor = Cursors.WaitCursor
                ' The wait cursor is shown only while the Enter-triggered reload runs.
                Load_Bookshop(objClass.ReTextToInsert(txtSearch.Text))
                Cursor = Cursors.Default
        End Select
    End Sub
    ' retrieve selected vendorid
    Dim VDList As ArrayList
    ''' <summary>
    ''' Rebuilds VDList from scratch on every call, so vendors unticked since the last save are
    ''' dropped. Rows need both a true check cell and a non-empty ColVDID.
    ''' </summary>
    Private Sub Select_VendorList()
        VDList = New ArrayList
        For Each r As DataGridViewRow In dgvVendor.Rows
            If CType(r.Cells(0).Value, Boolean) And r.Cells("ColVDID").Value.ToString.Length > 0 Then
                VDList.Add(r.Cells("ColVDID").Value.ToString)
            End If
        Next
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Select_VendorList()
        If VDList.Count = 0 Then
            MessageBox.Show(Me.getMessage("โปรดเลือกร้านค้าที่ต้องการส่งใบเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Both sides are yyyyMMdd strings, so string order matches date order. A due date equal to
        ' or before the server's today is rejected, and only a later day passes.
        If dtpEnd.Value.ToString("yyyyMMdd") <= DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(Me.getMessage("กำหนดวันสิ้นสุดการเสนอราคาเป็นวันที่ล่วงหน้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Select Case MessageBox.Show(Me.getMessage("ยืนยันการพิมพ์ใบขอเสนอราคา"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            Case Windows.Forms.DialogResult.Yes
                Cursor = Cursors.WaitCursor
                ' Action vendor list
                For Each vd As String In VDList
                    ' Each vendor gets a separate document built from the same item ids and
                    ' quotation number, in the template language chosen by the culture.
                    Dim quodt As New DataTable
                    If (LocalSettings.Default.SysCulture.ToString = "en") Then
                        quodt = objDoc.GetDocument("quotationbookfair", "quo-EN", True, Me._ACQBIBID, vd.ToString, 0, txtQuoNo.Text, acqSort.Defaultvalue)
                    Else
                        quodt = objDoc.GetDocument("quotationbookfair", "quo-TH", True, Me._ACQBIBID, vd.ToString, 0, txtQuoNo.Text, acqSort.Defaultvalue)
                    End If
                    ' The generated table has no due date, so a string column is added and filled
                    ' with the same long-date text on every row.
                    quodt.Columns.Add("duedate", GetType(String))
                    For Each dr As DataRow In quodt.Rows
                        dr("duedate") = objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))
                    Next
                    ' Each preview is modal, so vendors are shown one after another. The dialog
                    ' result does not change the loop, and every preview is disposed before the
                    ' next one opens.
                    Dim view As New FrmShowDocument(quodt, FrmShowDocument.Doc.quobookfair)
                    If view.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    End If
                    view.Dispose()

                Next

                Cursor = Cursors.Default
                ' The form closes only after all vendors are processed. Answering No leaves the
                ' form open with its selections intact.
                Me.Close()

        End Select

    End Sub

    Private Sub dgvVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVendor.Click
        If dgvVendor.RowCount > 0 Then
            ' A click anywhere on a row flips its check cell, using the current row rather than
            ' the clicked cell.
            If CType(dgvVendor.CurrentRow.Cells("ColCheck").Value, Boolean) Then
                dgvVendor.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvVendor.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If


    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvVendor.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvVendor.RowCount - 1
                        dgvVendor.Rows.Item(i).Cells(0).Value = True
                        ' DoEvents lets the grid repaint after each row so large lists do not
                        ' freeze the window.
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvVendor.RowCount - 1
                        dgvVendor.Rows.Item(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' Any failure shows a fixed message and still restores the cursor.
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Returns Retry to whoever reads this form's DialogResult rather than closing through
        ' btnSave_Click.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Dim _ACQBIBID As String = ""
    Private Sub dtpEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged
        ' Exits when the template failed to load or returned no rows, including the first value
        ' change before Load_QuotationTemplate has run.
        If DocDt Is Nothing OrElse DocDt.Rows.Count = 0 Then Exit Sub
        ' Only subject and body carry [DUEDATE], so only they are rebuilt, from the first template
        ' row and with the same tag stripping used at load.
        txtTitle.Text = System.Text.RegularExpressions.Regex.Replace(DocDt.Rows(0)("SUBJECT").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", "" & Chr(13) & Chr(10))
        txtBody.Text = System.Text.RegularExpressions.Regex.Replace(DocDt.Rows(0)("BODY").ToString.Replace("[DUEDATE]", objClass.ConvertLongDate(dtpEnd.Value.ToString("yyyyMMdd"))), "<[^>]*>", "" & Chr(13) & Chr(10))
    End Sub
End Class
