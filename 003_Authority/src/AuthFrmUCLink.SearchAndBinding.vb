' Searches authority headings and shows the hits in the form's grids, then copies the first hit
' into the return fields that the caller reads. FilterSearchAuth is the entry point. It picks the
' text column to match from the keyword and queries either the local database through SearchAuth
' or the auth object, depending on SourceFlag. It hands the rows to Bind_Result, and when nothing
' matches it can offer to generate a new authority and bind it by ID. Bind_Result indexes the
' lookup tables dt_pic_heading and dt_pic_st by fixed row numbers, so they must be loaded before
' any search. Form-level fields such as Return_Auth_Data, Return_Auth_ID, SearchFlag, Word_Lang
' and strSQL are written here and shared with the rest of the class.
Imports Oracle.ManagedDataAccess.Client

Imports BelsaVik
Imports BelsaVik.Utility
Imports BelsaVik.DataGridViewExtension
Imports BelsaVik.Database
Imports BelsaVik.Query
Imports BelsaVik.User
Imports BelsaVik.Modules

Partial Public NotInheritable Class AuthFrmUCLink
    Inherits BelsaVik._inheritForm
    Implements ItfLinkAuth

#Region "Declaration"

#End Region

    ''' <summary>
    ''' Rebuilds dgvSearchAuth from rows shaped like the output of SearchAuth or SearchAuthByID;
    ''' every column name read below must exist, or the DataRow indexer throws. Each source row
    ''' becomes one grid row of 19 values, and afterwards the first grid row becomes the default
    ''' selection. An empty table leaves the grid cleared and the return fields unchanged.
    ''' </summary>
    Public Sub Bind_Result(dt As DataTable)
        Dim count As Integer = 1
        Dim st As String = "incompleted"
        Dim refsymb As String = ""
        ' refsynm and seeid are row indexes into dt_pic_heading that choose which symbol image a
        ' grid row shows.
        Dim refsynm As Integer = 2
        Dim seeid As Integer = 1
        Dim viewcatalog As String = ""
        Dim viewopac As String = ""
        Dim authIdValue As String = ""
        Dim seecat As String = ""
        Dim seeopac As String = ""
        Dim seeid1 As String = ""
        Dim titletype As String = ""
        Dim statusNo As Integer = 1
        Dim indc1 As String = "#"
        Dim indc2 As String = "#"
        Dim authindc1 As String = "#"
        Dim authindc2 As String = "#"

        dgvSearchAuth.Rows.Clear()
        lblCountResult.Visible = True

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows

                ' Reference marker: a see-also, or a see status of "1" or "2", selects heading
                ' symbol row 2, otherwise row 3. For example, SEESTATUS "2" with HEADINGSTATUS "1"
                ' gives refsynm 2 and seeid 0.
                refsymb = ""
                'ref
                If dr("SEEALSOSTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "2" Then
                    refsymb = "Ref"
                    refsynm = 2
                Else
                    refsymb = ""
                    refsynm = 3
                End If
                ' seeid is 1 for a see-reference, 0 when HEADINGSTATUS is "1", and 3 otherwise.
                ' Return_SeeID is overwritten on each such row, so after the loop it holds the
                ' SEEID of the last row whose SEESTATUS is "1".
                If dr("SEESTATUS").ToString = "1" Then
                    seeid = 1
                    Return_SeeID = dr("SEEID").ToString
                Else
                    If dr("HEADINGSTATUS").ToString = "1" Then
                        seeid = 0
                    Else
                        seeid = 3
                    End If
                End If
                Dim dt2 As DataTable = Nothing
                ' For a see-reference, the target heading is fetched by its SEEID so the display
                ' text and indicators can come from the target record.
                If dr("SEESTATUS").ToString = "1" Then
                    Dim db As New DbExecute
                    Dim param As New List(Of SQLParam)

                    strSQL = "SELECT AUTHID, AUTHVIEWCATALOG, AUTHVIEWOPAC, AUTHINDC1, AUTHINDC2, AUTHLANG"
                    strSQL += " FROM LIB_AUTHMAIN WHERE AUTHID = :SEEID"
                    param.Add(New SQLParam(":SEEID", dr("seeid").ToString, OracleDbType.Varchar2, 100))
                    dt2 = db.GetRows(strSQL, param.ToArray)
                End If
                ' A see-reference is shown as "own text SEE: target text", for example "Cats SEE:
                ' Felis". The hidden seecat, seeopac and seeid1 columns and the indicators take
                ' the target's values, while authIdValue keeps this row's own ID. Without a target
                ' row, every value comes from the row itself.
                If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 Then
                    viewopac = dr("authviewopac").ToString & " SEE: " & dt2.Rows(0).Item("AUTHVIEWOPAC").ToString
                    viewcatalog = dr("AUTHVIEWCATALOG").ToString & " SEE: " & dt2.Rows(0).Item("AUTHVIEWCATALOG").ToString
                    authIdValue = dr("AUTHID").ToString
                    seecat = dt2.Rows(0).Item("AUTHVIEWCATALOG").ToString
                    seeopac = dt2.Rows(0).Item("AUTHVIEWOPAC").ToString
                    seeid1 = dt2.Rows(0).Item("AUTHID").ToString
                    authindc1 = dt2.Rows(0).Item("AUTHINDC1").ToString
                    authindc2 = dt2.Rows(0).Item("AUTHINDC2").ToString
                Else
                    viewcatalog = dr("AUTHVIEWCATALOG").ToString
                    viewopac = dr("authviewopac").ToString
                    authIdValue = dr("AUTHID").ToString
                    seecat = dr("AUTHVIEWCATALOG").ToString
                    seeopac = dr("authviewopac").ToString
                    seeid1 = dr("AUTHID").ToString
                    authindc1 = dr("AUTHINDC1").ToString
                    authindc2 = dr("AUTHINDC2").ToString
                End If

                'indicator
                If authindc1 = "" Or authindc1 = " " Then
                    indc1 = "#"
                Else
                    indc1 = authindc1
                End If
                If authindc2 = "" Or authindc2 = " " Then
                    indc2 = "#"
                Else
                    indc2 = authindc2
                End If

                'categorygroup
                Word_Lang = dr("AUTHLANG").ToString
                Select Case Word_Lang
                    Case "th"
                        titletype = dr("TYPENAMETHAI").ToString
                    Case Else
                        titletype = dr("TYPENAMEENG").ToString
                End Select

                ' For tags 148, 150, 151 and 155, the second indicator is forced to "4" only when
                ' the language is exactly "tha"; in every other case it is left as computed above.
                Select Case dr("AUTHTAG").ToString
                    Case "148", "150", "151", "155"
                        Select Case Word_Lang
                            Case "tha"
                                indc2 = "4"
                            Case Else
                                indc2 = indc2
                        End Select
                End Select

                ' An empty status is written back into the source DataRow as "1", so the caller's
                ' table is changed. CInt throws on non-numeric text, and statusNo is used as a row
                ' index into dt_pic_st. A value outside 0 to 3 keeps st from the previous row, or
                ' its initial "incompleted".
                If dr("AUTHSTATUS").ToString = "" Then
                    dr("AUTHSTATUS") = "1"
                End If
                statusNo = CInt(dr("AUTHSTATUS").ToString)
                Select Case statusNo
                    Case 0
                        st = "deleted"
                    Case 1
                        st = "incompleted"
                    Case 2
                        st = "completed"
                    Case 3
                        st = "merged"
                End Select

                ' The argument order must match the grid's column order, because the columns read
                ' later by name (ColRealCat, ColRealAuthID, ColAuthStatus, ColAuthINDC1,
                ' ColAuthINDC2, ColSeeAlsoStatus, ColAuthRelation) depend on it.
                dgvSearchAuth.Rows.Add(dt_pic_heading.Rows(seeid)("authsymbol"), count.ToString, titletype, dr("AUTHTAG").ToString, authIdValue, dt_pic_st.Rows(statusNo)("StSymbol"), viewopac, viewcatalog, dt_pic_heading.Rows(refsynm)("authsymbol"), st, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, seecat, seeopac, seeid1, indc1, indc2, Word_Lang)

                ' Merged records stay in the list but are drawn in grey.
                If st = "merged" Then
                    dgvSearchAuth.Rows(dgvSearchAuth.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gray
                End If
                count += 1
            Next

            ' The first grid row is taken as the default choice: its ColRealCat text fills
            ' txtMarcHeading and Return_Auth_Data, and its ID, status and indicators fill the
            ' other return fields.
            If dgvSearchAuth.RowCount > 0 Then
                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealCat").Value.ToString
                Return_Auth_Data = txtMarcHeading.Text
                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColRealAuthID").Value.ToString
                AuthStatus = dgvSearchAuth.Rows(0).Cells("ColAuthStatus").Value.ToString
                Return_Indc1 = dgvSearchAuth.Rows(0).Cells("ColAuthINDC1").Value.ToString
                Return_Indc2 = dgvSearchAuth.Rows(0).Cells("ColAuthINDC2").Value.ToString
            End If
            ' Only the first row is checked here: when it has a see-also, its relation cell is
            ' replaced with heading symbol row 4.
            If dgvSearchAuth.Rows(0).Cells("ColSeeAlsoStatus").Value.ToString = "1" Then
                dgvSearchAuth.Rows(0).Cells("ColAuthRelation").Value = dt_pic_heading.Rows(4)("authsymbol")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows one authority together with its references. Rows come from the local ShowLCSH or from
    ''' auth.ShowLCSH, depending on SourceFlag. The first row is the main heading and also sets
    ''' txtMarcHeading and the return fields; each later row is listed as a reference in
    ''' dgvHeadingView.
    ''' </summary>
    Private Sub Bind_LCSH(auth_id As String)
        Dim dt As DataTable
        Select Case SourceFlag
            Case "local"
                dt = ShowLCSH(auth_id)
            Case "UCTAL"
                dt = auth.ShowLCSH(auth_id)
        End Select

        ' The regular font marks UF and see-references; the bold font marks all other references.
        Dim Font1 As New Font(Font, FontStyle.Regular)
        Dim Font2 As New Font(Font, FontStyle.Bold)
        Dim i As Integer = 0

        dgvHeadingMain.Rows.Clear()
        dgvHeadingView.Rows.Clear()

        Dim tmp_refid As String = ""

        For Each dr As DataRow In dt.Rows
            If i = 0 Then
                ' The main heading row is shown in the regular font when it carries a seeid.
                dgvHeadingMain.Rows.Add(dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString)
                txtMarcHeading.Text = dr("authviewcatalog").ToString
                Return_Auth_Data = txtMarcHeading.Text
                Return_Auth_ID = dr("authid").ToString

                If dr("seeid").ToString <> "" Then
                    dgvHeadingMain.Rows(0).Cells("Heading_Main").Style.Font = Font1
                End If
            Else

                ' When a row's refsymbol repeats the previous row's, the symbol cell is left
                ' blank, so consecutive references of one kind show the symbol once. For example,
                ' BT, BT, NT are shown as "BT", "", "NT".
                If dr("refsymbol").ToString = tmp_refid Then
                    dgvHeadingView.Rows.Add("", "", dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString, dr("seeid").ToString)
                    dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells("Ref_heading").Style.Font = Font2
                Else
                    dgvHeadingView.Rows.Add("", dr("refsymbol").ToString, dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString, dr("seeid").ToString)
                End If

                ' Font choices apply in order: UF gets regular and everything else gets bold, then
                ' any row with a seeid is forced to regular. Because of this, the bold set on a
                ' grouped row above can be overridden.
                If dr("refsymbol").ToString = "UF" Then
                    dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells("Ref_heading").Style.Font = Font1
                Else
                    dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells("Ref_heading").Style.Font = Font2
                End If

                ' tmp_refid starts empty, so a first reference whose symbol is also empty is
                ' treated as a repeat and has its symbol cell left blank.
                tmp_refid = dr("refsymbol").ToString

                If dr("seeid").ToString <> "" Then
                    dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells("Ref_heading").Style.Font = Font1
                End If

            End If

            i = i + 1
        Next

        ' Lets the grids repaint before control returns to the caller.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the search typed in txtSearchAuth and binds the hits, or offers to create a new
    ''' authority when nothing is found.
    ''' </summary>
    Private Sub FilterSearchAuth()

        ' In NONMARC mode, a heading type (AuthTag) must be chosen first; the message asks the
        ' user to pick one and the search stops.
        If FormType = "NONMARC" Then
            If AuthTag = "" Then
                MessageBox.Show("กรุณาเลือกประเภทของหัวเรื่อง")
                Exit Sub
            End If
        End If

        ' A keyword that contains the subfield code is treated as a MARC-formatted heading and
        ' matched against the catalog text; any other keyword is matched against the OPAC text.
        If txtSearchAuth.Text.Contains(SubfieldCode) Then
            SearchFlag = "MARC"
        Else
            SearchFlag = "LCSH"
        End If

        dgvSearchAuth.Rows.Clear()
        Select Case SourceFlag
            Case "local"
                ' The local search removes one trailing period from the text box itself, for
                ' example "Cats." becomes "Cats", so the prefix query still matches headings
                ' stored without the period.
                If txtSearchAuth.TextLength > 0 Then
                    If txtSearchAuth.Text.Substring(txtSearchAuth.TextLength - 1) = "." Then
                        txtSearchAuth.Text = txtSearchAuth.Text.Substring(0, txtSearchAuth.TextLength - 1)
                    End If
                End If
                Dim dt1 As DataTable = SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag)
                If dt1.Rows.Count = 0 Then
                    ' When there are no hits, a user with GenAuthRole is asked whether to add the
                    ' keyword as a new authority. OK generates the record, looks it up with
                    ' SearchByID and copies the first grid row into the return fields. Cancel
                    ' clears Return_Auth_Data and Return_Auth_ID. A user without the role only
                    ' sees a not-found message.
                    If GenAuthRole = True Then
                        Select Case MessageBox.Show("ไม่มีรายการที่สืบค้น คุณต้องการเพิ่มรายการ " & txtSearchAuth.Text & " ให้เป็นระเบียนหลักฐานใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                            Case DialogResult.OK

                                Convert_Content()

                                Dim auth_id As String = FCGN.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "1")
                                SearchByID(auth_id)
                                If dgvSearchAuth.RowCount > 0 Then
                                    txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                    Return_Auth_Data = txtMarcHeading.Text
                                    Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                    Return_Indc1 = dgvSearchAuth.Rows(0).Cells("ColAuthIndc1").Value.ToString
                                    Return_Indc2 = dgvSearchAuth.Rows(0).Cells("ColAuthIndc2").Value.ToString
                                    Application.DoEvents()
                                End If
                            Case DialogResult.Cancel
                                Return_Auth_Data = ""
                                Return_Auth_ID = ""
                        End Select
                    Else
                        MessageBox.Show("ไม่พบรายการที่สืบค้น")
                    End If
                Else
                    dgvSearchAuth.Rows.Clear()
                    Call Bind_Result(dt1)
                End If
            Case "UCTAL"
                ' The remote search also receives the subfield code, and no trailing period is
                ' removed on this path.
                Dim dt1 As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
                If dt1.Rows.Count = 0 Then
                    Select Case MessageBox.Show("ไม่พบรายการที่สืบค้น คุณต้องการตรวจสอบและเพิ่มรายการ " & txtSearchAuth.Text & " ในฐานข้อมูลสหบรรณานุกรมใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case DialogResult.OK
                            Convert_Content()

                            ' ReSyntatic returns a corrected form of the keyword. If it differs,
                            ' the user must confirm; the corrected text then replaces the keyword
                            ' and is searched again as a MARC heading. A record is generated only
                            ' when that second search is also empty; if the second search finds
                            ' rows, nothing is bound here and the grid stays cleared.
                            Dim txt_Resync As String = auth.ReSyntatic(txtSearchAuth.Text)
                            If txt_Resync <> txtSearchAuth.Text Then
                                Select Case MessageBox.Show("มีการลงรายการผิดพลาด " & txtSearchAuth.Text & " ควรมีการลงรายการเป็น " & txt_Resync & "รายการจะถูกเปลี่ยนแปลงให้ถูกต้อง และนำไปตรวจสอบกับฐานข้อมูลสหบรรณานุกรมอีกครั้ง คูณต้องการยืนยันการเปลี่ยนแปลงและเพิ่มข้อมูลหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                                    Case DialogResult.OK
                                        txtSearchAuth.Text = txt_Resync
                                        SearchFlag = "MARC"
                                        Application.DoEvents()
                                        Dim dt2 As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
                                        If dt2.Rows.Count = 0 Then
                                            Dim auth_id As String = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                                            Dim dt3 As DataTable = auth.SearchByID(auth_id)
                                            Call Bind_Result(dt3)
                                            If dgvSearchAuth.RowCount > 0 Then
                                                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                                Return_Auth_Data = txtMarcHeading.Text
                                                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                                Application.DoEvents()

                                            End If
                                        End If
                                    Case DialogResult.Cancel
                                        Exit Sub
                                End Select
                            Else
                                ' When the keyword is already in the corrected form, the record is
                                ' generated directly, fetched by its new ID and bound.
                                Dim auth_id As String = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                                Dim dt2 As DataTable = auth.SearchByID(auth_id)
                                Call Bind_Result(dt2)
                                If dgvSearchAuth.RowCount > 0 Then
                                    txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                    Return_Auth_Data = txtMarcHeading.Text
                                    Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                    Application.DoEvents()
                                End If
                            End If
                        Case DialogResult.Cancel
                            Exit Sub
                    End Select
                Else
                    dgvSearchAuth.Rows.Clear()
                    Call Bind_Result(dt1)
                End If
        End Select

    End Sub

    Private Function getBookShelve(ByVal shelveid As String) As DataTable
        ' The query text selects items with controlstatus '1' and a barcode other than '-' whose
        ' inventsort lies between the shelf's start and end call-number sort keys. It joins
        ' through bookcase and floor so that location, item class and collection all match the
        ' shelf's case.
        strSQL = "select a.bibid, unit, copy, inventsort, title "
        strSQL += "from lib_item a, lib_invbookshelf b, lib_invbookcase c, lib_locationfloor d, lib_bibinfo e "
        strSQL += "where shelfid=" & shelveid & " and a.controlstatus='1' and a.barcode<>'-' and a.inventsort between b.callnostartsort and b.callnoendsort "
        strSQL += "and b.invbcid=c.invbcid and c.floorid=d.floorid and a.bibid=e.bibid "
        strSQL += "and a.locationid=d.locationid and a.itemclassid=c.itemclassid and a.collectionid=c.collectionid "
        strSQL += "order by inventsort"

        Dim dt As New DataTable

        Return dt
    End Function

    ''' <summary>
    ''' Reads the shelves of one bookcase, ordered by row and then column, and lays them out as a
    ''' table with one cell per shelf.
    ''' </summary>
    Friend Sub TestConstructCase(ByVal case_num As Integer)
        Dim db As New DbExecute
        Dim dt As New DataTable
        Dim dt_case As New DataTable("BookCase")
        Dim prm As New List(Of SQLParam)
        Dim str As String = ""

        str = "select * from LIB_INVBOOKSHELF"
        str &= " where invbcid = :CaseID"
        str &= " order by SHELFROW, SHELFCOL ASC"
        prm.Add(New SQLParam(":CaseID", case_num, OracleDbType.Varchar2, 100))

        dt = db.GetRows(str, prm.ToArray)

        Dim case_row As String = "0"
        Dim row As DataRow
        Dim flag As Boolean = False
        Dim case_col As Integer = 0
        Dim total_row As Integer
        Dim data As DataRow()
        'Get Total row and Col

        For Each row In dt.Rows
            ' The column count is the number of shelves in the first SHELFROW, and the loop stops
            ' at the first change of row. For example, rows 1,1,1,2,2,2 give three columns.
            If row("SHELFROW").ToString <> case_row And case_row <> "0" Then
                Exit For
            Else
                case_row = row("SHELFROW").ToString
            End If
            case_col += 1
            dt_case.Columns.Add("col" & case_col.ToString)
        Next
        If case_col > 0 Then
            ' "/" yields a Double that is rounded when assigned to the Integer. Six shelves over
            ' three columns give 2 rows; seven give 2.33, which rounds to 2.
            total_row = dt.Rows.Count / case_col
        End If
        For r As Integer = 1 To total_row
            dt_case.Rows.Add()
            ' Rows are matched by SHELFROW values 1 through total_row, so shelves numbered
            ' otherwise get no cell. Each cell holds "Start: <CALLNOSTART>End: <CALLNOEND>" with
            ' no separator before "End:".
            data = dt.Select("SHELFROW='" & r & "'")
            For i As Integer = 0 To data.Length - 1
                dt_case.Rows(r - 1)(i) = "Start: " & data(i)("CALLNOSTART").ToString & "End: " & data(i)("CALLNOEND").ToString
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fetches one authority with its type names in the same column set that Bind_Result reads, so
    ''' the result can be passed straight to it. The local strSQL shadows the form field of the same
    ''' name.
    ''' </summary>
    Friend Function SearchAuthByID(ByVal auth_id As String) As DataTable
        Dim dt As New DataTable
        Dim param As New List(Of SQLParam)
        Dim strSQL As String = ""
        Dim db As New DbExecute

        strSQL = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng, a.authindc1, a.authindc2, a.HEADINGSTATUS, a.authlang "
        strSQL += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL += " where a.authid = :AuthID"
        strSQL += " and a.typeid = b.typeid"

        param.Add(New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))

        If strSQL <> "" Then
            dt = db.GetRows(strSQL, param.ToArray)
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Runs a prefix search on the authority table. Both the keyword and the stored text are
    ''' lowercased with spaces removed, and "%" is appended to the keyword, so "Sci Fi" becomes
    ''' "scifi%" and matches a stored "Science fiction"-style heading only if it starts with "scifi"
    ''' once spaces are removed.
    ''' </summary>
    Friend Function SearchAuth(ByVal keyword As String, ByVal auth_tag As String, auth_type As String, auth_flag As String) As DataTable
        'ป้อนคำสืบค้น
        'ค้นหาในฐานข้อมูลหลักฐาน

        Dim db As New DbExecute
        Dim dt As New DataTable


        keyword = keyword.ToLower

        Dim param As New List(Of SQLParam)
        Dim strSQL As String = ""
        strSQL = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng, a.authindc1, a.authindc2, a.HEADINGSTATUS,a.AUTHLANG "
        strSQL += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        ' "LCSH" matches against the OPAC text and "MARC" against the catalog text, mirroring the
        ' choice made in FilterSearchAuth.
        Select Case auth_flag
            Case "LCSH"
                strSQL += " where replace(lower(a.AUTHVIEWOPAC),' ','') like :Keyword "
            Case "MARC"
                strSQL += " where replace(lower(a.AUTHVIEWCATALOG),' ','') like :Keyword "
        End Select


        strSQL += " and a.typeid = :AuthType"
        strSQL += " and a.typeid = b.typeid"

        ' The tag "all" drops the tag filter. The bind variable is added under the same condition,
        ' so the placeholders and parameters always match.
        If auth_tag <> "all" Then
            strSQL += " and a.authtag = :AuthTag"
        End If

        ' Results are ordered by the first 50 characters of the lowercased OPAC text.
        strSQL += " order by lower(substr(a.authviewopac,0,50)) asc"

        param.Add(New SQLParam(":Keyword", keyword.ToLower.Replace(" ", "") & "%", OracleDbType.Varchar2, 100))
        param.Add(New SQLParam(":AuthType", auth_type, OracleDbType.Varchar2, 100))
        If auth_tag <> "all" Then
            param.Add(New SQLParam(":AuthTag", auth_tag, OracleDbType.Varchar2, 100))
        End If

        If strSQL <> "" Then
            dt = db.GetRows(strSQL, param.ToArray)
        End If

        Return dt

    End Function

End Class
