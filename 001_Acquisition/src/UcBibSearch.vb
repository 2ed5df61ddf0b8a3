' Lets an acquisitions officer search suggested bibliographic records that have barcoded items,
' page through the hits in a grid, tick items from one suggesting patron and open a dialog that
' builds a status document for them. Construction fills the location and patron filter lists. A
' search, from the button, the Enter key or the refresh button, runs QuerySearch, which stores the
' result in DDT and rowCount, and then Load_ReportDoc, which copies one page of DDT into the grid
' and sets the navigation buttons. The value "9999" is the "all" entry in both filter combos and
' switches the matching SQL condition off. The ticks live in the grid's first checkbox column, are
' kept in step with the select-all box, and are read by Select_ACQITEMIDList before btnCreate
' opens the dialog.
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports BelsaVik

''' <summary>
''' The attribute keeps this control out of the designer toolbox, so it is only created in code.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class UcBibSearch
    ''' <summary>
    ''' Becomes the second part of every error code shown to the user, "06.formId.method.1"; each
    ''' method passes its own third number so the message shows which step failed.
    ''' </summary>
    Private formId As Integer = GlobalVar._UcBibSearch
    ''' <summary>
    ''' Shared by every query builder in the class and overwritten on each call, so it only ever
    ''' holds the last statement built.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objclass As New AcqClass
    Dim currentKey As String = ""

    ''' <summary>
    ''' Paging state written by Load_ReportDoc: rows per page, total pages and the zero-based
    ''' current page. The navigation handlers adjust pageNo and rely on the button enabling done
    ''' there to keep it in range.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    ''' <summary>
    ''' Row count of the last search, set by QuerySearch and used by Load_ReportDoc for page bounds,
    ''' so a search has to run before paging.
    ''' </summary>
    Dim rowCount As Integer
    Dim pageNo As Integer

    Dim objResource As New Resource
    Dim objPolicy As New Policy

    ''' <summary>
    ''' Result of the last search; the grid shows only one page of it at a time.
    ''' </summary>
    Dim DDT As New DataTable
    ''' <summary>
    ''' Filled by Select_ACQITEMIDList: mainMember is the patron of the first ticked row, FstMember
    ''' the patron of the row being checked, List the acquisition item ids collected, and itemidList
    ''' their comma-joined form passed to the dialog.
    ''' </summary>
    Dim FstMember As String = ""
    Dim mainMember As String = ""
    Dim List As New ArrayList
    Dim itemidList As String = ""


    ''' <summary>
    ''' The combo indexes are set before the data loads so the page size and search type have values
    ''' before any search runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        cmbListNum.SelectedIndex = 0
        cmbType.SelectedIndex = 0
        Refresh()

    End Sub
    ''' <summary>
    ''' Overrides the control's Refresh to reload both filter lists from the database; the grid is
    ''' left as it is.
    ''' </summary>
    Public Overrides Sub Refresh()

        Load_location()
        Load_PatronSearch()
    End Sub

    ''' <summary>
    ''' Fills the location combo with the policy's location list plus an "all" row with id "9999",
    ''' then preselects the current officer's location. If the query returns no rows the combo is
    ''' not bound at all.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim db As New DbExecute
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                dr = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbLocation.DataSource = dt
                cmbLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmbLocation.ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(cmbLocation, objclass.GetOfficerLocation(Users.UserID))
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + ControlChars.NewLine + ex.Message
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Builds and runs the search SQL and stores the rows in DDT; it does not touch the grid rows
    ''' unless the result is empty, so Load_ReportDoc must follow to show them. The joins keep only
    ''' bibs that have an acquisition record with a suggesting patron, items with a barcode, an
    ''' acquisition item and an item status.
    ''' </summary>
    Private Sub QuerySearch(ByVal key As String, ByVal type As Integer, ByVal patronid As String)
        Dim db As New DbExecute
        Try
            ' Doubling single quotes keeps a keyword such as O'Brien inside the SQL string literal
            ' used by the LIKE filters below.
            If key <> "" Then key = key.Replace("'", "''")
            'ชื่อเรื่อง
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select bib.bibid,count(i.itemid) as qty,i.itemid, i.callno,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author as lists,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += "   ,b.patronid ,nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI) AS USERSUGGEST"
                strSQL += ",ai.acqitemid,st.ITEMSTATUSNAME"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"

                strSQL += " where b.bibid = bib.bibid"
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid = pt.memberid"
                strSQL += " and i.itemid=ai.itemid"
                strSQL += " and i.itemstatusid=st.itemstatusid"

                ' "9999" is the "all" row added by Load_location; any other value limits items to
                ' that location.
                If cmbLocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString
                End If
                ' "9999" is the "all" row from Load_PatronSearch; a real id limits the hits to
                ' books that this patron suggested.
                If patronid <> "9999" Then
                    strSQL += " and b.patronid=" & patronid
                End If

                If key <> "" Then
                    ' type is the search-type combo index: 0 filters on title, 1 on author, 2 on
                    ' bib id, each as a case-insensitive substring match. Any other value, such as
                    ' 99 from the refresh button, matches no case and the keyword is ignored.
                    Select Case type
                        Case 0  'ชื่อเรื่อง
                            strSQL += " and lower(bib.title) like lower('%" + key + "%')"
                        Case 1  'ผู้แต่ง
                            strSQL += " and lower(bib.author) like lower('%" + key + "%')"
                        Case 2
                            strSQL += " and lower(b.bibid) like lower('%" + key + "%')"
                    End Select
                End If

                ' The GROUP BY must repeat every selected column except the count, including the
                ' full name expressions, or the database rejects the query. Grouping on item id
                ' keeps one row per item rather than one per bib.
                strSQL += " group by bib.bibid,i.itemid,i.callno ,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author ,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += " ,b.patronid ,nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI) "
                strSQL += ",acqitemid,st.ITEMSTATUSNAME"
                strSQL += " order by bib.title || ' / ' || bib.author,i.callno"
            Else
                strSQL = "select bib.bibid,count(i.itemid) as qty,i.itemid, i.callno,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author as lists,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += "   ,b.patronid ,PT.FNAMETHAI || ' ' || pt.LNAMETHAI AS USERSUGGEST"
                strSQL += ",ai.acqitemid,st.ITEMSTATUSDESC as ITEMSTATUSNAME"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"

                strSQL += " where b.bibid = bib.bibid"
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid=pt.memberid"
                strSQL += " and i.itemid=ai.itemid"
                strSQL += " and i.itemstatusid=st.itemstatusid"

                If cmbLocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString
                End If
                If patronid <> "9999" Then
                    strSQL += " and b.patronid=" & patronid
                End If

                If key <> "" Then
                    Select Case type
                        Case 0  'ชื่อเรื่อง
                            strSQL += " And lower(bib.title) Like lower('%" + key + "%')"
                        Case 1  'ผู้แต่ง
                            strSQL += " and lower(bib.author) like lower('%" + key + "%')"
                        Case 2
                            strSQL += " and lower(b.bibid) like lower('%" + key + "%')"
                    End Select
                End If

                strSQL += " group by bib.bibid,i.itemid,i.callno ,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author ,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += " ,b.patronid ,PT.FNAMETHAI || ' ' || pt.LNAMETHAI "
                strSQL += ",acqitemid,st.ITEMSTATUSDESC"
                strSQL += " order by bib.title || ' / ' || bib.author,i.callno"

            End If


            ' When there are no rows the grid is cleared here, because Load_ReportDoc then has no
            ' rows to fill it from; the group box caption shows the hit count in both cases.
            DDT = db.GetRows(strSQL)

            If DDT Is Nothing OrElse DDT.Rows.Count = 0 Then
                dgvSearch.Rows.Clear()
                rowCount = 0
                grbBib.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ผลการสืบค้น ({0})", rowCount)
            Else
                rowCount = DDT.Rows.Count
                grbBib.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ผลการสืบค้น ({0})", rowCount)
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) + ControlChars.NewLine + ex.Message
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Shows page number page (zero-based) of DDT in the grid. With 20 rows per page and 45 hits,
    ''' pageCount = ceiling(45 / 20) = 3; page 2 fails the full-page test (59 &lt; 45 is false), so
    ''' the second loop adds rows 40 to 44.
    ''' </summary>
    Private Sub Load_ReportDoc(ByVal page As Integer)
        Try
            pageNo = page
            ' The page size is read from the combo each time, so changing it only needs this
            ' method to run again.
            pageRow = CInt(cmbListNum.SelectedItem)
            pageCount = CInt(Math.Ceiling(rowCount / pageRow))
            If DDT Is Nothing OrElse DDT.Rows.Count = 0 Then
                dgvSearch.Rows.Clear()
            Else
                dgvSearch.Rows.Clear()
                With DDT
                    ' Takes the full-page loop when the last index of the page still lies inside
                    ' the results, and otherwise stops at rowCount - 1 for a shorter last page.
                    If ((pageRow * (pageNo + 1)) - 1) < rowCount Then
                        For count As Integer = pageRow * pageNo To (pageRow * (pageNo + 1)) - 1
                            ' Cells are added in column order: unticked checkbox, 1-based running
                            ' number, title/author, ISBN, edition, year, copy, call number,
                            ' barcode, then the hidden ids and the status read later by column
                            ' name.
                            dgvSearch.Rows.Add(CStr(False), (count + 1).ToString, .Rows(count)("lists").ToString, .Rows(count)("isbnissn").ToString _
                                               , .Rows(count)("edition").ToString, .Rows(count)("pubbeyear").ToString, .Rows(count)("copy").ToString _
                                               , .Rows(count)("callno").ToString, .Rows(count)("barcode").ToString, .Rows(count)("bibid").ToString _
                                               , .Rows(count)("itemid").ToString, .Rows(count)("patronid").ToString, .Rows(count)("acqitemid").ToString _
                                               , .Rows(count)("ITEMSTATUSNAME").ToString)
                        Next
                    Else
                        For count As Integer = pageRow * pageNo To rowCount - 1
                            dgvSearch.Rows.Add(CStr(False), (count + 1).ToString, .Rows(count)("lists").ToString, .Rows(count)("isbnissn").ToString _
                                               , .Rows(count)("edition").ToString, .Rows(count)("pubbeyear").ToString, .Rows(count)("copy").ToString _
                                               , .Rows(count)("callno").ToString, .Rows(count)("barcode").ToString, .Rows(count)("bibid").ToString _
                                               , .Rows(count)("itemid").ToString, .Rows(count)("patronid").ToString, .Rows(count)("acqitemid").ToString _
                                               , .Rows(count)("ITEMSTATUSNAME").ToString)
                        Next
                    End If
                End With
            End If

            lblAllpage.Text = "/" & pageCount

            ' The page box only allows typing when there is more than one page. With no hits
            ' pageCount is 0, so the label reads "/0" while the box shows 1.
            If pageCount > 1 Then
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = True
            Else
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = False
            End If

            ' First and Previous are off on page 0, which keeps btnPrev from making pageNo
            ' negative.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If


            ' Next and Last stay on only while rows remain after this page: 20 * 3 = 60 is not
            ' below 45, so on page 2 of the example both are off.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) + ControlChars.NewLine + ex.Message
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the patron combo with each patron who suggested a bib that passes the same joins as
    ''' the search, ordered by name, plus an "all" row with id "9999" that is always added and
    ''' selected.
    ''' </summary>
    Private Sub Load_PatronSearch()

        Dim dt As New DataTable
        Dim dr As DataRow
        Dim db As New DbExecute
        Try
            ' The English branch shows English names, falling back to Thai ones, while the other
            ' branch uses Thai names only, matching the names in QuerySearch.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.patronid ,nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI) AS USERSUGGEST"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"

                strSQL += " where b.bibid = bib.bibid"
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid=pt.memberid"
                strSQL += " and i.itemid=ai.itemid"
                strSQL += " and i.itemstatusid=st.itemstatusid"

                strSQL += " order by nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI)"
            Else
                strSQL = "select distinct b.patronid ,PT.FNAMETHAI || ' ' || pt.LNAMETHAI AS USERSUGGEST"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"

                strSQL += " where b.bibid = bib.bibid"
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid=pt.memberid"
                strSQL += " and i.itemid=ai.itemid"
                strSQL += " and i.itemstatusid=st.itemstatusid"

                strSQL += " order by PT.FNAMETHAI || ' ' || pt.LNAMETHAI"
            End If

            dt = db.GetRows(strSQL)
            ' Both branches do the same thing, so the combo is bound with at least the "all" row
            ' even when no patron is found.
            If dt.Rows.Count > 0 Then
                dr = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            Else
                dr = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) + ControlChars.NewLine + ex.Message
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        ' Shows or hides the search panel on each press.
        If Not pnlSearch.Visible Then
            pnlSearch.Visible = True
        Else
            pnlSearch.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Searches with the keyword, the search-type index and the selected patron, then shows the
    ''' first page of results.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        QuerySearch(txtKeyword.Text, cmbType.SelectedIndex, cmbPatron.SelectedValue.ToString)
        Load_ReportDoc(0)
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the button, with a wait cursor while the query runs.
    ''' </summary>
    Private Sub txtKeyword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                QuerySearch(txtKeyword.Text, cmbType.SelectedIndex, cmbPatron.SelectedValue.ToString)
                Load_ReportDoc(0)
                Me.Cursor = Cursors.Default
        End Select

    End Sub
    ''' <summary>
    ''' Although named for SelectionChangeCommitted, this handles SelectedIndexChanged, so it also
    ''' fires when the constructor sets the index. The empty grid at that point skips the reload.
    ''' Later changes return to the first page, since the old page number may not exist at the new
    ''' size.
    ''' </summary>
    Private Sub cmbListNum_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSearch.RowCount <> 0 Then
            pageNo = 0
            Load_ReportDoc(pageNo)
        End If
    End Sub


    ''' <summary>
    ''' The four navigation handlers only move pageNo; Load_ReportDoc then redraws the page and
    ''' enables the buttons that keep the next move inside 0 to pageCount - 1.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_ReportDoc(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_ReportDoc(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_ReportDoc(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' pageCount is 1-based, so the last zero-based page is pageCount - 1.
        pageNo = pageCount - 1
        Load_ReportDoc(pageNo)
    End Sub


    ''' <summary>
    ''' Search type 99 matches no keyword case and "9999" means every patron, so this reloads all
    ''' results; the location combo still filters them.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click

        pageNo = 0
        QuerySearch(txtKeyword.Text, 99, "9999")
        Load_ReportDoc(pageNo)
    End Sub
    'อ่านรายการทรัพยากรที่เลือกเพื่อสร้าง memo
    Private Function Select_ACQITEMIDList() As Boolean
        ' Both the list and the main patron are reset so that ticks from an earlier call are not
        ' carried over.
        List = New ArrayList
        mainMember = ""
        Dim sumItem As Integer = 0
        Dim sumMember As Integer = 0
        'หาจำนวนสมาชิก
        For Each R As DataGridViewRow In dgvSearch.Rows
            If CBool(R.Cells(0).Value) = True And mainMember = "" Then
                sumItem += 1
                mainMember = R.Cells("Colpatronid").Value.ToString
            End If
        Next

        Dim acqitemid As String = ""
        Dim dtList As New DataTable 'ใช้เก็บรหัสทรัพยากร
        ' Every ticked row must carry the same patron as the first one. On the first mismatch the
        ' user is warned, all ticks and the select-all box are cleared, and False is returned, so
        ' the list stays partly filled.
        For Each R As DataGridViewRow In dgvSearch.Rows
            If CBool(R.Cells(0).Value) = True Then
                FstMember = R.Cells("Colpatronid").Value.ToString
                If mainMember <> FstMember Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ทรัพยากรที่เลือกต้องมีผู้แนะนำเป็นคนเดียวกัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    ckbAll.Checked = False
                    For Each r1 As DataGridViewRow In dgvSearch.Rows
                        r1.Cells("ColCheck").Value = False
                    Next
                    Return False
                End If
                ' Rows with an empty acquisition item id still pass the patron check but add
                ' nothing to the list.
                If CBool(R.Cells(0).Value) = True And R.Cells("Colacqitemid").Value.ToString <> "" Then
                    List.Add(R.Cells("Colacqitemid").Value.ToString)
                End If
            End If

        Next
        Return True
    End Function
    ''' <summary>
    ''' Opens the create dialog for the ticked items, but only after Select_ACQITEMIDList confirms
    ''' they share one suggesting patron and at least one item id was collected.
    ''' </summary>
    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click

        If dgvSearch.Rows.Count = 0 Then
            Return
        End If

        If Select_ACQITEMIDList() = True Then
            If List.Count = 0 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "เลือกทรัพยากรที่ต้องการจัดทำเอกสารแจ้งสถานะ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            itemidList = ""
            For Each mm As String In List
                ' Joins the ids with a trailing comma that Mid then removes: the list {"12", "15"}
                ' gives "12,15," and then "12,15".
                itemidList += mm.ToString + ","
            Next
            itemidList = Mid(itemidList, 1, Len(itemidList) - 1)


            ' The dialog receives the joined ids, the patron and the list itself.
            Dim frm As New FrmCreateBibForUser(itemidList, mainMember, List)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' Only when this control sits inside FrmMailToUser and the dialog returned OK
                    ' is the second tab replaced with a new document history view, which is then
                    ' selected.
                    If Me.ParentForm.Name = "FrmMailToUser" Then
                        DirectCast(Me.ParentForm, FrmMailToUser).TabPage2.Controls.Clear()
                        Dim ucDoc As New UcReportDocHistory
                        ucDoc.Dock = DockStyle.Fill
                        DirectCast(Me.ParentForm, FrmMailToUser).TabPage2.Controls.Add(ucDoc)
                        DirectCast(Me.ParentForm, FrmMailToUser).TabControl1.SelectTab(1)
                    End If

                Catch ex As Exception
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' The page box is 1-based while Load_ReportDoc expects a zero-based page, so 3 becomes 2;
    ''' Math.Max turns an entry of 0 into page 0. Text that does not parse, such as an empty box,
    ''' does nothing.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ReportDoc(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Allows control characters (0 to 31, which includes Backspace), the digits 0 to 9 and Delete
    ''' (127); every other key is dropped, so the box only takes digits.
    ''' </summary>
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    'เลือกทั้งหมด
    Private Sub ckbAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        ' Sets every row's checkbox to the select-all box's new state. DoEvents after each row
        ' keeps the window repainting while a long list is updated.
        If dgvSearch.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    For n = 0 To dgvSearch.RowCount - 1
                        dgvSearch.Rows(n).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For n = 0 To dgvSearch.RowCount - 1
                        dgvSearch.Rows(n).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub


    ''' <summary>
    ''' Keeps the select-all box in step with the row ticks. EndEdit commits the clicked checkbox
    ''' first, so the values read below include this click.
    ''' </summary>
    Private Sub dgvSearch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearch.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvSearch.EndEdit()

            If dgvSearch.Rows.Count > 0 Then
                Dim ckcount As Integer = 0
                ' While select-all is on, the first unticked or empty row turns it off.
                If ckbAll.Checked = True Then
                    For n = 0 To dgvSearch.RowCount - 1
                        If dgvSearch.Rows(n).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If Not CBool(dgvSearch.Rows(n).Cells(0).Value) Then
                                ckbAll.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                Else 'ยัง
                    ' While select-all is off, it is turned on only when every row is ticked. Rows
                    ' with no value are skipped and not counted, so any such row keeps ckcount
                    ' below the row count.
                    If ckbAll.Checked = False Then
                        For n = 0 To dgvSearch.RowCount - 1
                            If dgvSearch.Rows(n).Cells(0).Value Is Nothing Then
                                Continue For
                            End If

                            If Not CBool(dgvSearch.Rows(n).Cells(0).Value) Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Else
                                If CBool(dgvSearch.Rows(n).Cells(0).Value) Then
                                    ckcount += 1
                                End If
                            End If
                        Next
                        If ckcount = dgvSearch.Rows.Count Then
                            ckbAll.Checked = True
                        End If
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Clicking anywhere on the grid flips the tick of the current row.
    ''' </summary>
    Private Sub dgvSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvSearch.Click
        If dgvSearch.RowCount > 0 Then
            If CBool(dgvSearch.CurrentRow.Cells("ColCheck").Value) Then
                dgvSearch.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSearch.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

End Class
