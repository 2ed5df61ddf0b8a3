' Loads one authority record from the database into the worksheet form. The main row, accessory
' fields, unused 4XX headings and 5XX see-also references all go into dgvWorkSheet, which is then
' sorted by tag and renumbered. LoadAuthority then starts BgwDownload: its DoWork gathers linked
' authority, bibliographic and article rows off the UI thread, and its ProgressChanged fills the
' three link grids and labels their tabs. LoadSubdivision, LoadMHControl, LoadBibControlBy2 and
' LoadLinkBib refill those same grids synchronously for other cases. The methods share the
' form-level strSQL, dt, FunctionID and formID, and most report database errors in a message box
' with a code of the form 07.formID.FunctionID.step.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Key for every query in BgwDownload_DoWork, and the id LoadSubdivision passes to
    ''' LoadBibControlBy2, so it must hold the current record's id before those run.
    ''' </summary>
    Private AuthorityID As String


    ''' <summary>
    ''' Builds the worksheet from several queries run in a fixed order. The first must return the
    ''' main row before any later query runs. The grid is sorted and renumbered only after all rows
    ''' are added, and the background link download starts last.
    ''' </summary>
    Public Sub LoadAuthority(ByVal auth_id As String)
        FunctionID = 6
        strSQL = FCGSQL.SQLSelectAuthMainData(auth_id)
        Dim db As New Database.DbExecute
        dt = db.GetRows(strSQL)
        Dim str_err As String = db.GetError

        ' A Nothing table with an empty error text shows no message, and control falls through to
        ' OrganizeScreen.
        If dt Is Nothing Then
            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & ControlChars.NewLine & str_err, _
                                "",
                              MessageBoxButtons.OK,
                          MessageBoxIcon.Exclamation)
            End If
        ElseIf dt.Rows.Count = 0 Then
            ' Zero rows means the id was not found; the message text is followed by the requested
            ' id.
            Dim str_no_data As String = Me.getMessage("ไม่พบข้อมูลของระเบียนหลักฐานหมายเลข") & " " & auth_id
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & ControlChars.NewLine & str_no_data, _
                                "",
                              MessageBoxButtons.OK,
                          MessageBoxIcon.Exclamation)
        Else
            ' Only the first returned row is read; any further rows are ignored.
            tstLeader.Text = dt.Rows(0)("LEADER").ToString()
            AuthorityTag = dt.Rows(0)("AUTHTAG").ToString()
            AuthorityTagBefore = AuthorityTag
            ' The copy keeps the catalog text with ChrW(30) field terminators removed, while
            ' AuthorityMainContent below keeps the raw text.
            ViewCatalogBefore = dt.Rows(0)("AUTHVIEWCATALOG").ToString().Replace(ChrW(30), "").ToString()

            AuthorityTypeID = dt.Rows(0)("TYPEID").ToString()
            AuthoritySeeStatus = dt.Rows(0)("SEESTATUS").ToString()
            AuthoritySeeID = dt.Rows(0)("SEEID").ToString()
            AuthorityMainContent = dt.Rows(0)("AUTHVIEWCATALOG").ToString()
            AuthorityOPACContent = dt.Rows(0)("AUTHVIEWOPAC").ToString()
            AuthorityHeading = AuthorityOPACContent
            ' Blanks in indicators are shown as "#" in the grid, so " 0" displays as "#0".
            AuthorityIndc1 = dt.Rows(0)("AUTHINDC1").ToString().Replace(" ", "#").ToString()
            AuthorityIndc2 = dt.Rows(0)("AUTHINDC2").ToString().Replace(" ", "#").ToString()
            AuthorityStatus = dt.Rows(0)("AUTHSTATUS").ToString()
            AuthorityLang = dt.Rows(0)("AUTHLANG").ToString
            AuthorityLangCodeBefore = AuthorityLang
            ' LoadDropDownTag must run before the tag is selected, because the tag list it fills
            ' depends on the type just chosen.
            tscType.SelectedItem = GetTypeData(AuthorityTypeID)
            LoadDropDownTag(AuthorityTypeID)
            tscTag.SelectedItem = GetTagData(AuthorityTypeID, AuthorityTag)
            AuthoritySeeAlsoStatus = dt.Rows(0)("SEEALSOSTATUS").ToString()
            AuthorityLinkLang = dt.Rows(0)("LINKLANGSTATUS").ToString()
            AuthorityMHStatus = dt.Rows(0)("HEADINGSTATUS").ToString()

            ' The value "oth" leaves the language drop-down as it was.
            If AuthorityLang <> "oth" Then
                tscLanguage.SelectedItem = GetLanguageData(AuthorityLang)
            End If

            ' A see status of "1" takes precedence, so the heading status is checked only when it
            ' is not "1".
            If AuthoritySeeStatus = "1" Then
                tsbHeadingSt.Image = My.Resources.UndefineHeading
            Else
                If AuthorityMHStatus = "1" Then
                    tsbHeadingSt.Image = My.Resources.MainHeading1
                Else
                    tsbHeadingSt.Image = My.Resources.GridNothing16
                End If
            End If

            ' Status values other than "0" to "3" leave tslStatus unchanged from its previous text
            ' and image.
            Select Case AuthorityStatus
                Case "0"
                    tslStatus.Image = My.Resources.auth_delete16x16
                    tslStatus.Text = getMessage("ระเบียนที่ถูกลบ")
                Case "1"
                    tslStatus.Image = My.Resources.auth_incomplete16x16
                    tslStatus.Text = getMessage("ระเบียนที่ไม่สมบูรณ์")
                Case "2"
                    tslStatus.Image = My.Resources.auth_complete16x16
                    tslStatus.Text = getMessage("ระเบียนที่สมบูรณ์")
                Case "3"
                    tslStatus.Image = My.Resources.auth_merged16x16
                    tslStatus.Text = getMessage("ระเบียนที่ถูกผนวก")
            End Select

            ' The main heading is always the first row added. ChrW(31) subfield delimiters are
            ' swapped for SubfieldCode for display, and the last two cells stay empty.
            dgvWorkSheet.Rows.Add(AuthorityTag, AuthorityIndc1, AuthorityIndc2, AuthorityMainContent.Replace(ChrW(31), SubfieldCode).ToString(), "", "")


            '-- Load accessory data 
            strSQL = FCGSQL.SQLSelectAuthAccessory(auth_id)
            ' Each query gets a new DbExecute, and its GetError is read right after GetRows.
            db = New Database.DbExecute
            dt = db.GetRows(strSQL)
            str_err = db.GetError

            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "3") & ControlChars.NewLine & str_err,
                                 "",
                               MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)
            Else
                For Each dr As DataRow In dt.Rows
                    ' The range compares text, so "005" falls inside it and "011" does not; tags
                    ' in the range keep their indicators as stored.
                    Select Case dr("ACCTAG").ToString()
                        Case "001" To "010"
                            'Do nothing
                        Case Else    'ส่วนเพิ่มเติม
                            If dr("ACCINDC1").ToString() = "" Then
                                ' The blank is written back into the DataRow, so the "#"
                                ' replacement below turns an empty indicator into "#".
                                dr("ACCINDC1") = " "
                            End If

                            If dr("ACCINDC2").ToString() = "" Then
                                dr("ACCINDC2") = " "
                            End If
                    End Select

                    ' An accessory row carrying the same tag as the main heading shows the main
                    ' content instead of its own ACCCONTENT, but keeps its own indicators and line
                    ' number.
                    If dr("ACCTAG").ToString() = AuthorityTag Then
                        dgvWorkSheet.Rows.Add _
                (dr("ACCTAG").ToString(), _
                dr("ACCINDC1").ToString().Replace(" ", "#").ToString(), _
                dr("ACCINDC2").ToString().Replace(" ", "#").ToString(), _
                AuthorityMainContent.Replace(ChrW(31), SubfieldCode).ToString(), "", dr("ACCLINENUM").ToString())
                    Else
                        dgvWorkSheet.Rows.Add _
                (dr("ACCTAG").ToString(), _
                dr("ACCINDC1").ToString().Replace(" ", "#").ToString(), _
                dr("ACCINDC2").ToString().Replace(" ", "#").ToString(), _
                dr("ACCCONTENT").ToString().Replace(ChrW(31), SubfieldCode).ToString(), "", dr("ACCLINENUM").ToString())
                    End If
                Next
            End If

            '-- Load illegal data 
            strSQL = FCGSQL.SQLSelectUnuseRecord(auth_id)
            db = New Database.DbExecute
            dt = db.GetRows(strSQL)
            str_err = db.GetError

            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "4") & ControlChars.NewLine & str_err,
                                 "",
                               MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)
            Else
                For Each dr As DataRow In dt.Rows
                    ' The tag's first character is replaced with "4", so "150" shows as "450". The
                    ' record's AUTHID goes in the fifth cell and the line-number cell is left
                    ' unset.
                    dgvWorkSheet.Rows.Add _
                    ("4" & dr("AUTHTAG").ToString().Substring(1).ToString(), _
                    dr("AUTHINDC1").ToString().Replace(" ", "#").ToString(), _
                    dr("AUTHINDC2").ToString().Replace(" ", "#").ToString(), _
                    dr("AUTHVIEWCATALOG").ToString(), _
                    dr("AUTHID").ToString())

                    ' Rows are appended to DT_TEMP_4XX; nothing here clears it first.
                    DT_TEMP_4XX.Rows.Add(dr("AUTHID").ToString(), dr("AUTHVIEWCATALOG").ToString())
                Next

                ' UndefinedIndex is rebuilt from every row in DT_TEMP_4XX, including any left from
                ' earlier loads, and then sorted.
                UndefinedIndex = New List(Of String)(DT_TEMP_4XX.Rows.Count)

                For Each dr As DataRow In DT_TEMP_4XX.Rows
                    UndefinedIndex.Add(dr("AUTHID").ToString)
                Next

                UndefinedIndex.Sort()
            End If
            '-- Load 5XX data
            strSQL = FCGSQL.SQLSelectSeeAlso(auth_id)
            db = New Database.DbExecute
            dt = db.GetRows(strSQL)
            str_err = db.GetError

            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "5") & ControlChars.NewLine & str_err,
                                 "",
                               MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)
            Else
                For Each dr As DataRow In dt.Rows
                    ' 5XX rows carry REFID in the fifth cell and LINENUM in the sixth, unlike 4XX
                    ' rows.
                    dgvWorkSheet.Rows.Add _
                    (dr("REFTAG").ToString(), _
                    dr("REFINDC1").ToString().Replace(" ", "#").ToString(), _
                    dr("REFINDC2").ToString().Replace(" ", "#").ToString(), _
                    dr("REFCONTENT").ToString(), _
                    dr("REFID").ToString(), _
                    dr("LINENUM").ToString())
                Next
            End If

            'Hide linking List
            splitTopDown.Panel2Collapsed = True
            ' Cleared here so the background results are not appended to the previous record's
            ' bibliographic list.
            dgvLinkBIB.Rows.Clear()
            ' The TagCompare sort orders rows by tag for authority records. Reload_LineNumber is
            ' called after it so that it works on the final order.
            dgvWorkSheet.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.Authority))

            Call Reload_LineNumber()

            ' RunWorkerAsync raises InvalidOperationException while the worker is still busy, so
            ' LoadAuthority must not run again before the previous download finishes.
            BgwDownload.RunWorkerAsync()
        End If

        ' Runs on every path, including the not-found and query-error cases.
        Me.OrganizeScreen()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches no controls and passes its results through
    ''' ReportProgress. The empty tables built first give ProgressChanged the column names it reads,
    ''' even when a branch never replaces them.
    ''' </summary>
    Private Sub BgwDownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwDownload.DoWork
        Dim dtListAuth As New DataTable("dt_list_auth")
        dtListAuth.Columns.Add("AUTHID", GetType(String))
        dtListAuth.Columns.Add("AUTHVIEWOPAC", GetType(String))
        dtListAuth.Columns.Add("AUTHVIEWCATALOG", GetType(String))
        dtListAuth.Columns.Add("AUTHTAG", GetType(String))

        Dim dtListBib As New DataTable("dt_list_bib")
        dtListBib.Columns.Add("BIBID", GetType(String))
        dtListBib.Columns.Add("BIBTITLE", GetType(String))
        dtListBib.Columns.Add("AUTHID", GetType(String))

        Dim dtListJn As New DataTable("dt_list_jn")
        dtListJn.Columns.Add("JMARCID", GetType(String))
        dtListJn.Columns.Add("TITLE", GetType(String))
        dtListJn.Columns.Add("AUTHID", GetType(String))

        ' Type "4" records use the subdivision queries. In that path all three tables come
        ' straight from the database, with no merging.
        If AuthorityTypeID = "4" Then
            strSQL = FCGSQL.SQLGetAuthRecControled(AuthorityID)
            Dim dbx As New Database.DbExecute
            dtListAuth = dbx.GetRows(strSQL)

            strSQL = FCGSQL.SQLGetBibRecContronBySubdv(AuthorityID)
            Dim dbb As New Database.DbExecute
            dtListBib = dbb.GetRows(strSQL)

            strSQL = FCGSQL.SQLGetArticleControlBySubdv(AuthorityID)
            Dim dbj As New Database.DbExecute
            dtListJn = dbj.GetRows(strSQL)
        Else
            ' In this path dtListAuth keeps its empty shape unless the heading status is "1", so
            ' the authority grid gets no rows.
            strSQL = FCGSQL.SQLGetBibControledByAuth(AuthorityID)
            Dim dbb As New Database.DbExecute
            dtListBib = dbb.GetRows(strSQL)

            strSQL = FCGSQL.SQLGetArticleControlByAuth(AuthorityID)
            Dim dbj As New Database.DbExecute
            dtListJn = dbj.GetRows(strSQL)

            ' For a main heading, bibliographic and article rows reached through its subdivisions
            ' are merged into the lists already fetched.
            If AuthorityMHStatus = "1" Then
                'กรณีเป็น main heading เพื่อรวมข้อมูลของตัว subdivision ให้เรียบร้อยตรงนี้          
                strSQL = FCGSQL.SQLGetMHControled(AuthorityID)

                Dim dbx As New Database.DbExecute
                dtListAuth = dbx.GetRows(strSQL)

                Dim dr() As DataRow

                '//เพิ่ม Bib ที่เกี่ยวข้องกับ Subdivision
                strSQL = FCGSQL.SQLGetBibControledByAuthBelongMH(AuthorityID)
                Dim dbSH As New Database.DbExecute
                Dim dtSH As DataTable
                dtSH = dbSH.GetRows(strSQL)

                For Each drr As DataRow In dtSH.Rows
                    ' The filter looks the BIBID up in the list so far and adds a row only when it
                    ' is missing; a bib already linked directly is therefore not listed twice.
                    ' CPID fills the AUTHID column.
                    dr = dtListBib.Select("BIBID='" & drr("BIBID").ToString() & "'")
                    If dr.Length = 0 Then
                        dtListBib.Rows.Add(drr("BIBID").ToString(), drr("BIBTITLE").ToString(), drr("CPID").ToString())
                    End If
                Next

                '//เพิ่ม jn ที่เกี่ยวข้องกับ Subdivision
                strSQL = FCGSQL.SQLGetArticleControlByAuthBelongMH(AuthorityID)
                Dim dbsj As New Database.DbExecute
                dtSH = dbsj.GetRows(strSQL)

                For Each drr As DataRow In dtSH.Rows
                    ' Uses the same merge rule as for bibs, keyed on JMARCID, with ARTICLETITLE
                    ' going into the TITLE column.
                    dr = dtListJn.Select("JMARCID='" & drr("JMARCID").ToString() & "'")
                    If dr.Length = 0 Then
                        dtListJn.Rows.Add(drr("JMARCID").ToString(), drr("ARTICLETITLE").ToString(), drr("CPID").ToString())
                    End If
                Next
            End If
        End If

        ' All three tables travel in one ReportProgress call as an array ordered authority, bib,
        ' article, which is the order ProgressChanged indexes. This requires WorkerReportsProgress
        ' to be enabled, or the call throws.
        BgwDownload.ReportProgress(3, New DataTable() {dtListAuth, dtListBib, dtListJn})

        e.Result = "ทดสอบ return ข้อมูล"
    End Sub

    Private Sub BgwDownload_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwDownload.ProgressChanged
        ' UserState is the array sent from DoWork; elements 0, 1 and 2 are the authority,
        ' bibliographic and article tables.
        Dim dgv() As System.Data.DataTable = e.UserState

        ' Rows are appended; this handler does not clear dgvLinkAuth or dgvLinkArticle first.
        For Each dr As DataRow In dgv(0).Rows
            dgvLinkAuth.Rows.Add(dr("AUTHID").ToString(), dr("AUTHVIEWOPAC").ToString, dr("AUTHVIEWCATALOG").ToString(), dr("AUTHTAG").ToString())
        Next

        For Each dr As DataRow In dgv(1).Rows
            dgvLinkBIB.Rows.Add(dr("BIBID").ToString(), dr("BIBTITLE").ToString(), dr("AUTHID").ToString())
        Next

        For Each dr As DataRow In dgv(2).Rows
            dgvLinkArticle.Rows.Add(dr("JMARCID").ToString(), dr("TITLE").ToString(), dr("AUTHID").ToString())
        Next

        ' Tab captions change only when a grid has rows, so an empty grid keeps whatever caption
        ' it had before.
        If dgvLinkAuth.Rows.Count > 0 Then
            tbcListControl.TabPages("tpListAuth").Text = "Authority (" & dgvLinkAuth.Rows.Count.ToString & ")"
        End If

        If dgvLinkBIB.Rows.Count > 0 Then
            tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" & dgvLinkBIB.Rows.Count.ToString & ")"
        End If

        If dgvLinkArticle.Rows.Count > 0 Then
            tbcListControl.TabPages("tpListArticle").Text = "Article (" & dgvLinkArticle.Rows.Count.ToString & ")"
        End If

        ' Selects the first non-empty tab in the order authority, bibliographic; otherwise it
        ' falls back to the article tab, even when that tab is empty too.
        If dgvLinkAuth.Rows.Count > 0 Then
            tbcListControl.SelectedIndex = 0
        ElseIf dgvLinkBIB.Rows.Count > 0 Then
            tbcListControl.SelectedIndex = 1
        Else
            tbcListControl.SelectedIndex = 2
        End If
    End Sub

    Private Sub BgwDownload_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwDownload.RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Fills the three link grids for a subdivision record, running its queries on the calling
    ''' thread. The flag "new" also removes a tab page from tcMainControl.
    ''' </summary>
    Public Sub LoadSubdivision(ByVal auth_id As String, ByVal flag As String)
        FunctionID = 7
        ' All three grids are cleared first, so the counts in the tab captions reflect only this
        ' load.
        dgvLinkAuth.Rows.Clear()
        dgvLinkBIB.Rows.Clear()
        dgvLinkArticle.Rows.Clear()
        Dim db As Database.DbExecute
        Dim str_err As String
        Dim dt As DataTable
        '-- Load ListAuth data 
        strSQL = FCGSQL.SQLGetAuthRecControled(auth_id)

        db = New Database.DbExecute
        dt = db.GetRows(strSQL)
        str_err = db.GetError

        If str_err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & ControlChars.NewLine & str_err,
                             "",
                           MessageBoxButtons.OK,
                       MessageBoxIcon.Exclamation)
        Else

            For Each dr As DataRow In dt.Rows
                dgvLinkAuth.Rows.Add(dr("AUTHID").ToString(), dr("AUTHVIEWOPAC").ToString, dr("AUTHVIEWCATALOG").ToString(), dr("AUTHTAG").ToString())
            Next

            If dgvLinkAuth.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListAuth").Text = "Authority (" & dgvLinkAuth.Rows.Count.ToString & ")"
            End If

        End If

        '-- Load ListBib data
        If IsParaell = "False" Then
            ' Runs only when IsParaell holds the text "False"; any other value routes bib loading
            ' through LoadBibControlBy2 with AuthorityID, and no article query runs.
            strSQL = FCGSQL.SQLGetBibRecContronBySubdv(auth_id)
            db = New Database.DbExecute
            dt = db.GetRows(strSQL)
            str_err = db.GetError

            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & ControlChars.NewLine & str_err,
                                 "",
                               MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)
            Else

                Dim bib_temp As String = ""

                For Each dr As DataRow In dt.Rows
                    ' Only consecutive rows with the same BIBID are dropped, so this relies on the
                    ' query returning rows grouped by BIBID. B1,B1,B2 gives two rows, but B1,B2,B1
                    ' gives three.
                    If dr("BIBID").ToString() <> bib_temp Then
                        dgvLinkBIB.Rows.Add(dr("BIBID").ToString(), dr("BIBTITLE").ToString(), dr("AUTHID").ToString())
                        bib_temp = dr("BIBID").ToString()
                    End If
                Next

                If dgvLinkBIB.Rows.Count > 0 Then
                    tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" & dgvLinkBIB.Rows.Count.ToString & ")"
                End If

            End If

            strSQL = FCGSQL.SQLGetArticleControlBySubdv(auth_id)
            db = New Database.DbExecute
            dt = db.GetRows(strSQL)
            str_err = db.GetError

            If str_err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "3") & ControlChars.NewLine & str_err,
                                 "",
                               MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)
            Else
                Dim article_temp As String = ""

                For Each dr As DataRow In dt.Rows
                    ' Articles are de-duplicated the same way, on consecutive JMARCID values.
                    If dr("JMARCID").ToString() <> article_temp Then
                        dgvLinkArticle.Rows.Add(dr("JMARCID").ToString(), dr("title").ToString(), dr("authid").ToString())
                        article_temp = dr("JMARCID").ToString()
                    End If
                Next

                If dgvLinkArticle.Rows.Count > 0 Then
                    tbcListControl.TabPages("tpListArticle").Text = "Article (" & dgvLinkArticle.Rows.Count.ToString & ")"
                End If
            End If
        Else
            LoadBibControlBy2(AuthorityID)

        End If

        If flag = "new" Then
            ' Removes the page at index 1 of tcMainControl, so whichever page follows it moves up
            ' to index 1.
            tcMainControl.TabPages.RemoveAt(1)
        End If
    End Sub

    'เอาเลข authid ของ main heading ไปค้นหา subdivision ที่เกี่ยวข้อง
    Public Sub LoadMHControl(ByVal mh_auth_id As String)
        ' Only dgvLinkAuth is cleared and refilled; the bibliographic and article grids keep their
        ' current rows.
        FunctionID = 7
        dgvLinkAuth.Rows.Clear()
        Dim db As Database.DbExecute
        Dim str_err As String
        Dim dt As DataTable
        '-- Load ListAuth data 
        'ตรงนี้ให้แสดงเฉพาะ subdivisionที่อยู่ใน table lib_authsubdivisioncontrol เท่านั้น เพราะเวลารวม Bib ต้องเช็คว่าเป็น Authorize หรือไม่ Auth id เลยต้อง fixed
        strSQL = FCGSQL.SQLGetMHControled(mh_auth_id)
        db = New Database.DbExecute
        dt = db.GetRows(strSQL)
        str_err = db.GetError

        If str_err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & ControlChars.NewLine & str_err,
                             "",
                           MessageBoxButtons.OK,
                       MessageBoxIcon.Exclamation)
            ' After an error the grid stays empty, because it was already cleared above.
            Exit Sub
        Else

            For Each dr As DataRow In dt.Rows
                dgvLinkAuth.Rows.Add(dr("AUTHID").ToString(), dr("AUTHVIEWOPAC").ToString, dr("AUTHVIEWCATALOG").ToString(), dr("AUTHTAG").ToString())
            Next

            If dgvLinkAuth.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListAuth").Text = "Authority (" & dgvLinkAuth.Rows.Count.ToString & ")"
            End If

        End If


    End Sub

    ''' <summary>
    ''' Finds the bibs for a subdivision in two steps: it collects the main-heading authids
    ''' controlling the subdivision, then queries view_linkbib for all of them at once. It does not
    ''' set FunctionID, so its error code reuses the caller's value (7 when called from
    ''' LoadSubdivision).
    ''' </summary>
    Public Sub LoadBibControlBy2(ByVal sub_auth_id As String)
        ' Single quotes in the id are doubled so the value stays inside the SQL string literal.
        strSQL = "select authid from lib_authsubdivisioncontrol where subdivisionid = '" & Replace(sub_auth_id, "'", "''") & "'"
        Dim Db As New Database.DbExecute
        Dim dt As System.Data.DataTable
        dt = Db.GetRows(strSQL)

        Dim SplitText As String = ""

        For Each dr As DataRow In dt.Rows
            ' Builds a quoted, comma-separated list; rows A1 and B2 give ",'A1','B2'" before the
            ' leading comma is dropped.
            SplitText = SplitText & ",'" & Replace(dr("authid").ToString, "'", "''") & "'"
        Next

        If SplitText.Length > 0 Then
            ' Skipped when no rows came back, so SplitText stays empty in that case.
            SplitText = SplitText.Substring(1).ToString()
        End If

        Dim ErrMsg As String = ""
        Try
            ' DISTINCT applies to the whole selected row, so a bib linked through two different
            ' authids still appears twice, once per authid.
            strSQL = "select distinct(a.bibid), a.bibtitle, a.authid "
            strSQL &= " from view_linkbib a"
            strSQL &= " where a.authid in (" & SplitText & ") "
            strSQL &= " order by a.bibid asc"

            ' Uses the shared Conn and Da directly: it opens the connection only if it is closed
            ' and closes it after the fill.
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Da = New OracleDataAdapter(strSQL, Conn)
            Dim ds As New DataSet
            Da.Fill(ds, "ListBib")
            Conn.Close()
            dt = ds.Tables("ListBib")
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        ' Any exception from building or filling the query is reported through its message instead
        ' of being rethrown.
        If ErrMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & ControlChars.NewLine & ErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Rows are appended without clearing dgvLinkBIB; LoadSubdivision clears it before
            ' calling this method.
            For Each dr As DataRow In dt.Rows
                dgvLinkBIB.Rows.Add(dr("BIBID").ToString(), dr("BIBTITLE").ToString(), dr("authid").ToString())
            Next

            If dgvLinkBIB.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" & dgvLinkBIB.Rows.Count.ToString & ")"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lists the bibs controlled directly by one authority, replacing the contents of dgvLinkBIB.
    ''' </summary>
    Public Sub LoadLinkBib(ByVal auth_id As String)
        FunctionID = 8
        dgvLinkBIB.Rows.Clear()
        strSQL = FCGSQL.SQLGetBibControledByAuth(auth_id)
        Dim db As New Database.DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSQL)
        Dim str_err As String = db.GetError

        If str_err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & ControlChars.NewLine & str_err,
                            "",
                          MessageBoxButtons.OK,
                          MessageBoxIcon.Exclamation)
        Else
            For Each dr As DataRow In dt.Rows
                ' The third cell is always the auth_id argument, not a value read from the query.
                dgvLinkBIB.Rows.Add(dr("BIBID").ToString(), dr("BIBTITLE").ToString(), auth_id)
            Next

            If dgvLinkBIB.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" & dgvLinkBIB.Rows.Count.ToString & ")"
            End If
        End If
    End Sub
End Class
