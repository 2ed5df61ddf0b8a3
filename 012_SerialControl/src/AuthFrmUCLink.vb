' Runs a Windows Forms dialog where a cataloguer finds or creates an authority heading and returns
' the chosen heading text and ID through ReturnAuth and ReturnAuthID. Headings come from the local
' Oracle tables through DbExecute, or from the `auth` SOAP client when SourceFlag is "UCTAL".
' Searches flow from FilterSearchAuth or GenNewAuth into SearchAuth or SearchByID, and then into
' Bind_Result, which fills dgvSearchAuth. A Ref cell opens a reference view built by Bind_LCSH and
' ShowLCSH, and dt_traverse keeps its back/forward history. Handlers share Return_Auth_Data,
' Return_Auth_ID, AuthStatus, SourceFlag and SearchFlag, and Check_Auth_Status decides whether the
' dialog closes with OK. The Load handler must run before any Bind_Result call, because
' Bind_Result reads the status icons that Load puts in the four picture tables.
Imports BelsaVik.Database
Imports BelsaVik.Progress
Imports BelsaVik.Common
Imports BelsaVik.Widget
Imports BelsaVik.Library

Imports Oracle.ManagedDataAccess.Client

Imports System.ServiceModel

''' <summary>
''' The dialog is built for one bibliographic tag: the constructor resolves the authority tag and
''' type, and the caller reads ReturnAuth and ReturnAuthID after the dialog closes with OK.
''' </summary>
Public NotInheritable Class AuthFrmUCLink

    ''' <summary>
    ''' Authority tag and type resolved by CheckAuthorityTag; SearchAuth, GenNewAuth and
    ''' Generate_Authority use them as filters and arguments.
    ''' </summary>
    Private AuthTag As String = ""
    Private AuthTagName As String = ""
    ''' <summary>
    ''' The default is overwritten twice: CheckAuthorityTag sets it from the database, and the
    ''' constructor then replaces it with the caller's type_id.
    ''' </summary>
    Private AuthType As String = "2"
    Private AuthTYpeName As String = ""
    Private AuthID As String = ""
    ''' <summary>
    ''' Holds the status text that Bind_Result writes ("deleted", "incompleted", "completed" or
    ''' "merged"); Check_Auth_Status switches on it. With the default, pressing OK before any
    ''' selection closes the dialog.
    ''' </summary>
    Private AuthStatus As String = "completed"

    ''' <summary>
    ''' These four tables each hold one row whose authsymbol column is a 16x16 status icon set in
    ''' Load; Bind_Result reads Rows(0) of the table that matches the record status.
    ''' </summary>
    Private dt_pic_complete As New DataTable
    Private dt_pic_incomplete As New DataTable
    Private dt_pic_merge As New DataTable
    Private dt_pic_delete As New DataTable
    ''' <summary>
    ''' "en" shows TYPENAMEENG and "th" shows TYPENAMETHAI in the result grid; with any other value
    ''' Bind_Result adds no rows at all.
    ''' </summary>
    Private Word_Lang As String = "en"

    ''' <summary>
    ''' History of headings visited in the reference view, with columns AUTHID and REMARK; exactly
    ''' one row carries REMARK "1" as the current entry, and current_traverse holds its index.
    ''' </summary>
    Private dt_traverse As DataTable
    Private current_traverse As Integer = 0
    ''' <summary>
    ''' Either "local" or "UCTAL"; it chooses between the Oracle queries and the `auth` client, and
    ''' ReturnAuthID blanks the ID when it is not "local".
    ''' </summary>
    Private SourceFlag As String = "local"
    ''' <summary>
    ''' "MARC" makes SearchAuth match on AUTHVIEWCATALOG and "LCSH" on AUTHVIEWOPAC; Convert_Content
    ''' always leaves it as "MARC".
    ''' </summary>
    Private SearchFlag As String = "MARC"
    ''' <summary>
    ''' The subfield delimiter used in MARC-form text; its presence in the search box is what marks
    ''' input as MARC, and Convert_Content rewrites typed delimiters into it.
    ''' </summary>
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode

    ''' <summary>
    ''' Selected heading text and ID handed back to the caller; every selection path (grid clicks,
    ''' single-result binding, creation) updates both together.
    ''' </summary>
    Private Return_Auth_Data As String
    Private Return_Auth_ID As String

    Private strSQL As String = ""
    ''' <summary>
    ''' Command objects and the connection shared by ShowLCSH and GetMainMergeRec; each of those
    ''' methods opens Conn through DbExecute.OpenConn and closes it through CloseConn before
    ''' returning.
    ''' </summary>
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader
    Private Cmd As OracleCommand
    Private Conn As New OracleConnection

    Private FCGN As New FcGenerateAuthRec
    ''' <summary>
    ''' SOAP client (System.ServiceModel) used for every "UCTAL" call: search, exact search, content
    ''' correction, creation and lookup by ID.
    ''' </summary>
    Dim auth As New authservice.WebServiceSoapClient

#Region "Initial AuthFrmUCLink"
    ''' <summary>
    ''' CheckAuthorityTag must run first, because it sets the title and hides the UCTAL option based
    ''' on the database type. The following assignment then replaces AuthType with type_id for all
    ''' later searches. auth_data becomes both the initial search text and the fallback return
    ''' value.
    ''' </summary>
    Public Sub New(ByVal bib_tag As String, ByVal auth_data As String, ByVal type_id As String, ByVal auth_id As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Call CheckAuthorityTag(bib_tag)
        AuthID = auth_id
        AuthType = type_id
        Return_Auth_Data = auth_data
    End Sub

    ''' <summary>
    ''' Strips one trailing period and trims. For example "Cats." gives "Cats", but "Cats. " keeps
    ''' its period, because the last character is a space and Trim only runs after the check. The
    ''' field itself is shortened, so "A.." reads as "A." the first time and "A" the second time.
    ''' </summary>
    Public ReadOnly Property ReturnAuth() As String
        Get
            ' Nothing, an empty string or blanks return "" before Substring is called, so a short
            ' value never reaches the index arithmetic.
            If Return_Auth_Data Is Nothing OrElse
                Return_Auth_Data.Trim().Length = 0 Then Return ""

            If Return_Auth_Data.Substring(Return_Auth_Data.Length - 1, 1).ToString() = "." Then
                Return_Auth_Data = Return_Auth_Data.Substring(0, Return_Auth_Data.Length - 1).ToString()
            End If
            Return Trim(Return_Auth_Data)
        End Get
    End Property

    ''' <summary>
    ''' Remote ("UCTAL") selections report no ID. The field is cleared as well as the return value,
    ''' so the ID stays blank even if SourceFlag later returns to "local".
    ''' </summary>
    Public ReadOnly Property ReturnAuthID() As String
        Get
            If SourceFlag <> "local" Then
                Return_Auth_ID = ""
            End If

            Return Return_Auth_ID
        End Get
    End Property
    ''' <summary>
    ''' Joins the link-type tables to map a bibliographic tag to its authority tag, type and their
    ''' names, and reads only the first row. The query must return at least one row, because
    ''' Rows.Item(0) is read without a count check.
    ''' </summary>
    Friend Sub CheckAuthorityTag(ByVal bib_tag As String)
        Dim re As New DbExecute
        Dim params As New List(Of SQLParam)
        Dim sql As String = ""

        sql = "select a.tagid, a.typeid, c.TAGNAME, d.TYPENAMEENG"
        sql += " from LIB_AUTHLINKTYPE a, LIB_AUTHLINKTYPEBIB b, LIB_AUTHTAG c, LIB_AUTHTYPE d "
        sql += " where b.bibtag =:BibTagId and a.lnktypeid = b.lnktypeid and a.TAGID = c.TAGID and a.TYPEID = d.TYPEID "

        params.Add(New SQLParam(":BibTagId", bib_tag, OracleDbType.Varchar2, 100))
        Dim dt As DataTable = Nothing
        If sql <> "" Then
            dt = re.GetRows(sql, params.ToArray)

            AuthTag = dt.Rows.Item(0)("tagid").ToString
            AuthTagName = dt.Rows.Item(0)("TAGNAME").ToString
            AuthType = dt.Rows.Item(0)("typeid").ToString
            AuthTYpeName = dt.Rows.Item(0)("TYPENAMEENG").ToString
            Me.Text = "Search authority: " & AuthTYpeName & ": " & AuthTagName

            ' The UCTAL radio button is only offered for authority type "2"; for any other type
            ' the dialog searches locally.
            If AuthType <> "2" Then
                rbUCTALSearch.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills dgvSearchAuth with one row per result, passing cell values in a fixed order: number,
    ''' type name, tag, ID, status icon, OPAC view, catalog view, Ref flag, status text, see status,
    ''' see ID and see-also status. The Ref flag lands at index 7, which dgvSearchAuth_CellClick
    ''' checks. Rows whose AUTHSTATUS is not 0 to 3 are skipped, but k still advances, so statuses
    ''' 2, 5, 1 are numbered 1 and 3.
    ''' </summary>
    Public Sub Bind_Result(ByVal dt As DataTable)
        dgvSearchAuth.Rows.Clear()
        '----------------------------------------------------------------- Filling
        Dim k As Integer = 1
        Dim authstat As String = "Not completed"
        Dim Ref_value As String = ""
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Ref_value = ""
                ' "Ref" marks rows that have references to browse: a see-also status of "1", or a
                ' see status of "1" or "2", which ShowLCSH expands into USE or UF rows.
                If dr("SEEALSOSTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "2" Then
                    Ref_value = "Ref"
                Else
                    Ref_value = ""
                End If

                ' The two branches differ only in the type-name column; status codes map to the
                ' same text and icon in both.
                Select Case Word_Lang
                    Case "th"
                        Select Case dr("AUTHSTATUS").ToString()
                            Case "0" ' deleted 
                                authstat = "deleted"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "1" ' incomplete
                                authstat = "incompleted"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "2" ' completed
                                authstat = "completed"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "3" ' merged
                                authstat = "merged"
                                dgvSearchAuth.Rows.Add(k.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case Else
                        End Select
                    Case "en"
                        Select Case dr("AUTHSTATUS").ToString()
                            Case "0" ' deleted 
                                authstat = "deleted"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "1" ' incomplete
                                authstat = "incompleted"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "2" ' completed
                                authstat = "completed"
                                dgvSearchAuth.Rows.Add(k.ToString(), dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case "3" ' merged
                                authstat = "merged"
                                dgvSearchAuth.Rows.Add(k.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0)("authsymbol"), dr("authviewopac").ToString, dr("AUTHVIEWCATALOG").ToString, Ref_value, authstat, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                            Case Else
                        End Select
                End Select

                k = k + 1
            Next

            ' A single result is selected automatically, so pressing OK returns it without a
            ' click. AuthStatus is set too, so Check_Auth_Status sees the status of that row.
            If dgvSearchAuth.RowCount = 1 Then
                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                Return_Auth_Data = txtMarcHeading.Text
                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                AuthStatus = dgvSearchAuth.Rows(0).Cells("ColAuthStatus").Value.ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the reference view for one heading: row 0 of the ShowLCSH result goes to
    ''' dgvHeadingMain and also becomes the current selection, and every later row goes to
    ''' dgvHeadingView. When SourceFlag is neither "local" nor "UCTAL", dt is never assigned.
    ''' </summary>
    Private Sub Bind_LCSH(ByVal auth_id As String)
        Dim dt As DataTable
        Select Case SourceFlag
            Case "local"
                dt = ShowLCSH(auth_id)
            Case "UCTAL"
                dt = auth.ShowLCSH(auth_id)
        End Select

        Dim font_italic As New System.Drawing.Font(Me.Font, FontStyle.Italic)
        Dim k As Integer = 0
        ' clear datagridview
        dgvHeadingMain.Rows.Clear()
        dgvHeadingView.Rows.Clear()
        Dim see_str As String = ""

        ' ShowLCSH returns rows ordered by reference symbol within each group, so a symbol is
        ' printed only when it differs from the previous row. For USE, UF, UF only the first UF
        ' row shows its symbol.
        For Each dr As DataRow In dt.Rows
            If k = 0 Then
                dgvHeadingMain.Rows.Add(dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString)
                txtMarcHeading.Text = dr("authviewcatalog").ToString
                Return_Auth_Data = txtMarcHeading.Text
                Return_Auth_ID = dr("authid").ToString

                ' A non-empty seeid marks a heading that points to another record, and such
                ' headings are shown in italics in either grid.
                If dr("seeid").ToString <> "" Then
                    dgvHeadingMain.Rows(0).Cells("Heading_Main").Style.Font = font_italic
                End If
            Else
                If dr("refsymbol").ToString <> see_str Then
                    dgvHeadingView.Rows.Add("", dr("refsymbol").ToString, dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString, dr("seeid").ToString)
                Else
                    dgvHeadingView.Rows.Add("", "", dr("authviewopac").ToString, dr("authviewcatalog").ToString, dr("authid").ToString, dr("seeid").ToString)
                End If

                see_str = dr("refsymbol").ToString
                If dr("seeid").ToString <> "" Then
                    dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells("Ref_heading").Style.Font = font_italic
                End If
            End If
            k = k + 1
        Next

        ' Lets the grids and text box repaint before control returns to the event that triggered
        ' the load.
        Application.DoEvents()

    End Sub
#End Region

#Region "Searching authority"
    ''' <summary>
    ''' Main search on Enter or the search button. The mode is chosen by whether the text already
    ''' contains the subfield delimiter. When nothing is found, the user may create the heading;
    ''' creation always goes through Convert_Content first, so the record is stored in MARC form.
    ''' </summary>
    Private Sub FilterSearchAuth()
        If Me.txtSearchAuth.Text.Contains(Me.SubfieldCode) Then
            SearchFlag = "MARC"
        Else
            SearchFlag = "LCSH"
        End If

        dgvSearchAuth.Rows.Clear()
        If rbLocalSearch.Checked = True Then
            SourceFlag = "local"
            Dim dt As DataTable = SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag)
            ' An empty local result offers to create a new authority record from the search text;
            ' choosing Cancel leaves the grid empty.
            If dt.Rows.Count = 0 Then
                Select Case MessageBox.Show("ไม่มีรายการที่สืบค้น คุณต้องการเพิ่มรายการ " & txtSearchAuth.Text & " ให้เป็นระเบียนหลักฐานใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        Call Convert_Content()
                        ' The normalised text from Convert_Content is the heading content; the
                        ' returned ID is looked up again so that the new record appears in the
                        ' grid exactly like a search hit.
                        Dim auth_id As String = FCGN.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                        Call SearchByID(auth_id)

                        ' The first row is selected explicitly here, even though Bind_Result
                        ' already selects a lone result, so that the new record is returned when
                        ' OK is pressed.
                        If dgvSearchAuth.RowCount > 0 Then
                            txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                            Return_Auth_Data = txtMarcHeading.Text
                            Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                            Application.DoEvents()
                        End If

                    Case Windows.Forms.DialogResult.Cancel
                End Select
            Else
                dgvSearchAuth.Rows.Clear()
                Call Bind_Result(dt)
            End If
        Else
            SourceFlag = "UCTAL"
            ' The remote search takes the subfield delimiter as an extra argument; its rows are
            ' bound like local ones, so they must carry the same column names that Bind_Result
            ' reads.
            Dim dt As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
            If dt.Rows.Count = 0 Then
                Select Case MessageBox.Show("ไม่พบรายการที่สืบค้น คุณต้องการตรวจสอบและเพิ่มรายการ " & txtSearchAuth.Text & " ในฐานข้อมูลสหบรรณานุกรมใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        Call Convert_Content()
                        ' ReSyntatic returns corrected content. When it differs from the
                        ' normalised text, the user must confirm the correction before anything is
                        ' created remotely.
                        Dim new_content As String = auth.ReSyntatic(txtSearchAuth.Text)
                        If new_content <> txtSearchAuth.Text Then
                            Select Case MessageBox.Show("มีการลงรายการผิดพลาด " & txtSearchAuth.Text & " ควรมีการลงรายการเป็น " & new_content & "รายการจะถูกเปลี่ยนแปลงให้ถูกต้อง และนำไปตรวจสอบกับฐานข้อมูลสหบรรณานุกรมอีกครั้ง คูณต้องการยืนยันการเปลี่ยนแปลงและเพิ่มข้อมูลหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                                Case Windows.Forms.DialogResult.OK
                                    txtSearchAuth.Text = new_content
                                    SearchFlag = "MARC"
                                    Application.DoEvents()

                                    ' After a correction the remote base is searched again in MARC
                                    ' mode, and a record is only created when the corrected text
                                    ' still has no match.
                                    Dim confirm_dt As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
                                    If confirm_dt.Rows.Count = 0 Then
                                        Dim auth_id As String = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                                        Dim new_dt As DataTable = auth.SearchByID(auth_id)
                                        Call Bind_Result(new_dt)

                                        If dgvSearchAuth.RowCount > 0 Then
                                            txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                            Return_Auth_Data = txtMarcHeading.Text
                                            Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                            Application.DoEvents()
                                        End If
                                    End If
                                Case Windows.Forms.DialogResult.Cancel
                                    ' Declining the correction ends the search without creating
                                    ' anything.
                                    Exit Sub
                            End Select
                        Else
                            Dim auth_id As String = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                            Dim new_dt As DataTable = auth.SearchByID(auth_id)
                            Call Bind_Result(new_dt)

                            If dgvSearchAuth.RowCount > 0 Then
                                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                Return_Auth_Data = txtMarcHeading.Text
                                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                Application.DoEvents()
                            End If

                        End If

                    Case Windows.Forms.DialogResult.Cancel
                End Select
            Else
                dgvSearchAuth.Rows.Clear()
                Call Bind_Result(dt)
            End If
        End If
    End Sub
#End Region

#Region "Function for shelf list browse"
    Private Function getBookShelve(ByVal shelveid As String) As DataTable
        strSQL = "select a.bibid, unit, copy, inventsort, title "
        strSQL += "from lib_item a, lib_invbookshelf b, lib_invbookcase c, lib_locationfloor d, lib_bibinfo e "
        strSQL += "where shelfid=" & shelveid & " and a.controlstatus='1' and a.barcode<>'-' and a.inventsort between b.callnostartsort and b.callnoendsort "
        strSQL += "and b.invbcid=c.invbcid and c.floorid=d.floorid and a.bibid=e.bibid "
        strSQL += "and a.locationid=d.locationid and a.itemclassid=c.itemclassid and a.collectionid=c.collectionid "
        strSQL += "order by inventsort"

        Dim dt_read_case As New DataTable
        Return dt_read_case
    End Function

    ''' <summary>
    ''' Lays out the shelves of one bookcase as a grid. The column count is the number of shelves in
    ''' the first SHELFROW, and the row count is total shelves divided by that count. Each cell
    ''' holds the start and end call numbers of one shelf.
    ''' </summary>
    Friend Sub TestConstructCase(ByVal case_num As Integer)
        Dim re As New DbExecute
        Dim dt_bk_shelve As New DataTable
        Dim dt_bk_case As New DataTable("BookCase")

        Dim params As New List(Of SQLParam)
        Dim sql As String = ""

        sql = "select * from LIB_INVBOOKSHELF"
        sql += " where invbcid = :CaseID"
        sql += " order by SHELFROW, SHELFCOL ASC"

        ' The case number is passed as text to match the Varchar2 parameter type used throughout
        ' this class.
        params.Add(New SQLParam(":CaseID", CStr(case_num), OracleDbType.Varchar2, 100))
        dt_bk_shelve = re.GetRows(sql, params.ToArray())

        '-------------------------------------------------------------- วนลูป เพิ่มคอลัมน์ตามจำนวนแถว
        Dim parent_str As String = "0"
        Dim stop_add_col As Boolean = False

        Dim index As Integer = 0
        Dim c As Integer = 0

        For Each dr As DataRow In dt_bk_shelve.Rows
            ' Rows are sorted by SHELFROW then SHELFCOL, so counting stops at the first shelf of
            ' the second row. With rows 1,1,1,2,2,2 this yields three columns.
            If dr.Item("SHELFROW").ToString <> parent_str And parent_str <> "0" Then
                Exit For
            Else
                parent_str = dr.Item("SHELFROW").ToString
                index = index + 1
                dt_bk_case.Columns.Add("col" & index.ToString())
            End If
        Next

        '--------------------------------------------------------- คำนวณจำนวนแถว
        If index = 0 Then Exit Sub
        ' `/` gives a Double that is rounded to Integer, not truncated: 7 shelves over 3 columns
        ' gives 2 rows, but 8 over 3 gives 3.
        Dim r As Integer = dt_bk_shelve.Rows.Count / index

        For i = 1 To r
            dt_bk_case.Rows.Add()
            '----------------------------------------------------- วนลูปดึงมาเป็นแถว แล้ว ใส่ลง
            Dim temp_shelve() As DataRow
            ' Rows are looked up by SHELFROW values 1 to r, so shelf rows are expected to be
            ' numbered from 1 without gaps.
            temp_shelve = dt_bk_shelve.Select("SHELFROW='" & i & "'")
            For c = 0 To temp_shelve.Length - 1
                dt_bk_case.Rows(i - 1)(c) = "Start: " & temp_shelve(c).Item("CALLNOSTART").ToString & "End: " & temp_shelve(c).Item("CALLNOEND").ToString
            Next
        Next
    End Sub
    ''' <summary>
    ''' Looks up one authority record by ID, joined with its type names, and returns the rows
    ''' instead of binding them; Check_Auth_Status binds the result itself.
    ''' </summary>
    Friend Function SearchAuthByID(ByVal auth_id As String) As DataTable
        Dim dt As New DataTable("AuthResult")
        dt.Columns.Add("authid")
        dt.Columns.Add("authviewopac")
        dt.Columns.Add("authviewcatalog")
        dt.Columns.Add("seestatus")
        dt.Columns.Add("seealsostatus")
        dt.Columns.Add("authstatus")
        dt.Columns.Add("typenamethai")
        dt.Columns.Add("typenameeng")
        dt.Columns.Add("authtag")
        dt.Columns.Add("seeid")

        Dim params As New List(Of SQLParam)
        Dim sql As String = ""
        Dim re As New DbExecute

        sql = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng "
        sql += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        sql += " where a.authid = :AuthID"
        sql += " and a.typeid = b.typeid"
        params.Add(New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))

        If sql <> "" Then
            dt = re.GetRows(sql, params.ToArray)
        End If

        Return dt
    End Function
    ''' <summary>
    ''' Prefix search that ignores case and spaces. "New York" becomes the pattern "newyork%", which
    ''' matches a stored "New York (State)". auth_flag must be "LCSH" or "MARC", because only those
    ''' branches add the WHERE clause that the following " and" conditions extend.
    ''' </summary>
    Friend Function SearchAuth(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal auth_flag As String) As DataTable
        Dim re As New DbExecute
        Dim dt As New DataTable("AuthResult")
        dt.Columns.Add("authid")
        dt.Columns.Add("authviewopac")
        dt.Columns.Add("authviewcatalog")
        dt.Columns.Add("seestatus")
        dt.Columns.Add("seealsostatus")
        dt.Columns.Add("authstatus")
        dt.Columns.Add("typenamethai")
        dt.Columns.Add("typenameeng")
        dt.Columns.Add("authtag")
        dt.Columns.Add("seeid")

        keyword = keyword.ToLower
        Dim params As New List(Of SQLParam)
        Dim sql As String = ""

        sql = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng "
        sql += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        Select Case auth_flag
            Case "LCSH"
                sql += " where replace(lower(a.AUTHVIEWOPAC),' ','') like :Keyword "
            Case "MARC"
                sql += " where replace(lower(a.AUTHVIEWCATALOG),' ','') like :Keyword "
        End Select

        sql += " and a.typeid = :AuthType"
        sql += " and a.typeid = b.typeid"

        ' An auth_tag of "all" drops the tag filter. The :AuthTag parameter is added under the
        ' same condition, so the placeholders and the parameter list stay in step.
        If auth_tag <> "all" Then
            sql += " and a.authtag = :AuthTag"
        End If
        ' Sorting uses only the first 50 characters of the OPAC view, in lower case; Oracle's
        ' substr treats start position 0 as 1.
        sql += " order by lower(substr(a.authviewopac,0,50)) asc"

        ' Parameters are added in the order their placeholders appear in the SQL text.
        params.Add(New SQLParam(":Keyword", keyword.ToLower.Replace(" ", "") & "%", OracleDbType.Varchar2, 100))
        params.Add(New SQLParam(":AuthType", auth_type, OracleDbType.Varchar2, 100))
        If auth_tag <> "all" Then
            params.Add(New SQLParam(":AuthTag", auth_tag, OracleDbType.Varchar2, 100))
        End If

        If sql <> "" Then
            dt = re.GetRows(sql, params.ToArray)
        End If

        Return dt
    End Function
    ''' <summary>
    ''' Builds the list of rows behind the reference view on the shared connection. The main heading
    ''' comes first whenever its see status is 0, 1 or 2, followed by its USE or UF rows and then
    ''' any see-also rows. Bind_LCSH treats row 0 as the main heading. If the record is missing, its
    ''' see status stays empty, no main row is added, and the first see-also row, if any, takes that
    ''' place.
    ''' </summary>
    Friend Function ShowLCSH(ByVal auth_id As String) As DataTable
        Dim dt As New DataTable("AuthHeading")
        dt.Columns.Add("authid")
        dt.Columns.Add("authviewopac")
        dt.Columns.Add("authviewcatalog")
        dt.Columns.Add("seestatus")
        dt.Columns.Add("seealsostatus")
        dt.Columns.Add("seeid")

        Dim t_see As New DataTable("AuthSee")
        t_see.Columns.Add("authid")
        t_see.Columns.Add("notuseid")
        t_see.Columns.Add("authviewopac")
        t_see.Columns.Add("authviewcatalog")

        Dim t_see_also As New DataTable("AuthSeeAlso")
        t_see_also.Columns.Add("refid")
        t_see_also.Columns.Add("refsymbol")
        t_see_also.Columns.Add("authviewopac")
        t_see_also.Columns.Add("authviewcatalog")

        Dim dt_rec_heading As New DataTable("AuthReturn")
        dt_rec_heading.Columns.Add("authid")
        dt_rec_heading.Columns.Add("refsymbol")
        dt_rec_heading.Columns.Add("authviewopac")
        dt_rec_heading.Columns.Add("authviewcatalog")
        dt_rec_heading.Columns.Add("seeid")

        Dim viewopac As String = ""
        Dim viewcatalog As String = ""
        Dim seestatus As String = ""
        Dim seealsostatus As String = ""
        Dim seeid As String = ""

        Dim re As New DbExecute

        ' If the connection cannot be opened, the empty table with its five columns is returned.
        If re.OpenConn(Conn) Then
            Dim sql As String = ""
            Dim command As OracleCommand = Conn.CreateCommand

            Try
                'ดึงข้อมูลของระเบียนนั้นๆ ส่ง authviewcatalog กลับไปใส่ใน textbox
                sql = "select authid, authviewopac, authviewcatalog, seestatus, seealsostatus, seeid "
                sql += " from LIB_AUTHMAIN"
                sql += " where authid = :AuthID "

                Cmd = New OracleCommand(sql, Conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id

                Dim Dr As OracleDataReader = Cmd.ExecuteReader()
                If Dr.HasRows Then
                    Dr.Read()
                    viewopac = Dr("authviewopac").ToString
                    viewcatalog = Dr("authviewcatalog").ToString
                    seestatus = Dr("seestatus").ToString
                    seealsostatus = Dr("seealsostatus").ToString
                    seeid = Dr("seeid").ToString

                    Dr.Close()
                End If
            Catch ex As Exception
                ' Only a failure of this first query is reported; failures in the reference
                ' queries below are swallowed, leaving a shorter list.
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            'กรณีที่หัวเรื่องนั้น ๆ เปนค าท้ิง ดึงหัวเรื่องที่ใช้แทนเอามาแสดง
            'กรณีที่หัวเรื่องที่ต้องการ เป็นคำใช้ ให้ดึงหัวเรื่องที่เป็นคำท้ิง มาอ้างอิงถึง
            Select Case seestatus
                ' Status "0": the heading has no see references of its own, so it is the only row
                ' before any see-also rows.
                Case "0"
                    dt_rec_heading.Rows.Add(auth_id, "", viewopac, viewcatalog, "")
                Case "1"
                    Dim sub_viewopac As String = ""
                    Dim sub_viewcatalog As String = ""

                    ' The main row keeps seeid so that Bind_LCSH shows it in italics; the record
                    ' it points to follows with the symbol "USE".
                    dt_rec_heading.Rows.Add(auth_id, "", viewopac, viewcatalog, seeid)

                    Try
                        sql = "select authid, authviewopac, authviewcatalog "
                        sql += " from LIB_AUTHMAIN"
                        sql += " where authid = :SeeID "

                        Cmd = New OracleCommand(sql, Conn)
                        Cmd.CommandType = CommandType.Text
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":SeeID", OracleDbType.Varchar2).Value = seeid

                        Dim Dr As OracleDataReader = Cmd.ExecuteReader()
                        If Dr.HasRows Then
                            Dr.Read()
                            sub_viewopac = Dr("authviewopac").ToString
                            sub_viewcatalog = Dr("authviewcatalog").ToString

                            Dr.Close()
                        End If

                        dt_rec_heading.Rows.Add(seeid, "USE", sub_viewopac, sub_viewcatalog, "")

                    Catch ex As Exception

                    End Try

                Case "2"
                    '--------------- กรณีที่หัวเรื่องนั้นๆ เป็นคำใช้ ต้องดึงคำท้ิงเอามาอ้างอิงด้วย ------------------

                    'กรณีที่หัวเรื่องนั้น ๆ เปนคำใช้ ดึงหัวเรื่องที่ท้ิงส่งไปให้ 

                    Dim notuse_viewopac As String = ""
                    Dim notuse_viewcatalog As String = ""
                    'ดึง notuse ออกมาใส่ใน grid
                    dt_rec_heading.Rows.Add(auth_id, "", viewopac, viewcatalog, "")

                    Try
                        'ดึงข้อมูลของระเบียนนั้นๆ ส่ง authviewcatalog กลับไปใส่ใน textbox
                        sql = "select authid, notuseid, authviewcatalog, authviewopac "
                        sql += " from VIEWSEE"
                        sql += " where authid = :AuthID "
                        sql += " order by authviewopac asc"

                        Cmd = New OracleCommand(sql, Conn)
                        Cmd.CommandType = CommandType.Text
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id

                        Da = New OracleDataAdapter(Cmd)
                        Da.Fill(t_see)

                    Catch ex As Exception

                    End Try

                    'ส่ง see กลับไปแสดงให้เลือก
                    For Each dr As DataRow In t_see.Rows
                        ' The seeid column is set to the current heading so that each UF row is
                        ' shown in italics, and a double-click on it navigates to the non-used
                        ' record.
                        dt_rec_heading.Rows.Add(dr("notuseid").ToString, "UF", dr("authviewopac").ToString, dr("authviewcatalog").ToString, auth_id)
                    Next
            End Select

            'ดึง See Also รายการคำที่ใช้อ้างอิง รายการที่ควรตรวจด้วย
            If seealsostatus = "1" Then
                Try
                    sql = "select a.refid, a.refsymbol, b.authviewopac, b.authviewcatalog "
                    sql += " from LIB_AUTHSEEALSO a, LIB_AUTHMAIN b"
                    sql += " where  a.authid = :AuthID and a.refid = b.authid "
                    sql += " order by a.refsymbol, b.authviewopac  asc"

                    Cmd = New OracleCommand(sql, Conn)
                    Cmd.CommandType = CommandType.Text
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id

                    Da = New OracleDataAdapter(Cmd)
                    Da.Fill(t_see_also)

                Catch ex As Exception

                End Try

                For Each dr As DataRow In t_see_also.Rows
                    dt_rec_heading.Rows.Add(dr("refid").ToString, dr("refsymbol").ToString, dr("authviewopac").ToString, dr("authviewcatalog").ToString, "")
                Next
            End If

            re.CloseConn(Conn)
        End If

        Return dt_rec_heading
    End Function
    ''' <summary>
    ''' Returns the authid recorded in LIB_AUTHMERGEHISTORY for a merge ID, or "" when there is no
    ''' such row or the connection cannot be opened.
    ''' </summary>
    Friend Function GetMainMergeRec(ByVal merge_id As String) As String
        Dim re As New DbExecute
        Dim id As String = ""
        If re.OpenConn(Conn) Then
            Dim sql As String = ""
            Dim command As OracleCommand = Conn.CreateCommand
            Try
                sql = "select authid"
                sql += " from LIB_AUTHMERGEHISTORY"
                sql += " where mergeid = :MergeID "


                Cmd = New OracleCommand(sql, Conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add(":MergeID", OracleDbType.Varchar2).Value = merge_id

                Dim Dr As OracleDataReader = Cmd.ExecuteReader()
                If Dr.HasRows Then
                    Dr.Read()
                    id = Dr("authid").ToString
                    Dr.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            re.CloseConn(Conn)
        End If

        Return id

    End Function
    ''' <summary>
    ''' Decides whether the current selection can be returned. Deleted records are refused with a
    ''' warning and the dialog stays open. Merged records can be swapped for their main record, but
    ''' the dialog still stays open, so the user must confirm again. Every other status,
    ''' "incompleted" included, closes the dialog with OK.
    ''' </summary>
    Private Sub Check_Auth_Status()
        Select Case AuthStatus
            Case "deleted"
                MessageBox.Show("ไม่สามารถเลือกระเบียนที่ถูกลบให้เป็นรายการในระเบียนบรรณานุกรมได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case "merged"
                Select Case MessageBox.Show("ระเบียนที่เลือกเป็นระเบียนที่ถูกผนวกแล้ว คุณต้องการไปยังระเบียนหลักหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        ' ReturnAuthID is used as the merge ID; it reads blank unless SourceFlag
                        ' is "local".
                        Dim main_auth As String = GetMainMergeRec(ReturnAuthID)
                        Dim dt As DataTable = SearchAuthByID(main_auth)
                        Call Bind_Result(dt)
                    Case Windows.Forms.DialogResult.Cancel
                End Select
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' The status icon tables must be filled here, before any search, because Bind_Result reads Row
    ''' 0 of each one. The method then resets history and view state and, when the caller passed an
    ''' authority ID, loads that record.
    ''' </summary>
    Private Sub AuthFrmUCLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-- สถานะระเบียน
        dt_pic_complete.Columns.Add("authid", GetType(String))
        dt_pic_complete.Columns.Add("authsymbol", GetType(Bitmap))
        ' Each icon table gets exactly one row; its "1" is a placeholder authid, and only the icon
        ' column is read later.
        dt_pic_complete.Rows.Add("1")
        For Each dr As DataRow In dt_pic_complete.Rows
            dr("authsymbol") = My.Resources.auth_complete16x16
        Next

        dt_pic_incomplete.Columns.Add("authid", GetType(String))
        dt_pic_incomplete.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_incomplete.Rows.Add("1")
        For Each dr As DataRow In dt_pic_incomplete.Rows
            dr("authsymbol") = My.Resources.auth_incomplete16x16
        Next

        dt_pic_merge.Columns.Add("authid", GetType(String))
        dt_pic_merge.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_merge.Rows.Add("1")
        For Each dr As DataRow In dt_pic_merge.Rows
            dr("authsymbol") = My.Resources.auth_merged216x16
        Next

        dt_pic_delete.Columns.Add("authid", GetType(String))
        dt_pic_delete.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_delete.Rows.Add("1")
        For Each dr As DataRow In dt_pic_delete.Rows
            dr("authsymbol") = My.Resources.auth_delete16x16
        Next

        dt_traverse = New DataTable("dt_traverse")
        dt_traverse.Columns.Add("AUTHID", GetType(String))
        dt_traverse.Columns.Add("REMARK", GetType(String))

        ' The reference grids start hidden; they only appear after a Ref cell is clicked.
        Me.SplitContainer2.Panel2Collapsed = True '---------- ซ่อน datagridview 2 อัน
        ' Setting Checked in code does not raise the Click handlers, so SourceFlag keeps its field
        ' default "local" here.
        Me.rbLocalSearch.Checked = True
        Me.cbLCSH.Checked = True
        Me.txtSearchAuth.Select()

        ' ถ้ามีฟิลด์ authority id เดิมอยู่แล้ว ให้คนหาและแสดงผล และแสดงข้อมูล authority heading ในกรณีที่ find NamedEntry และแสดงข้อมูล Reference
        If Me.AuthID <> "" Then
            ' Known ID: the search box first receives the caller's original text, and only then is
            ' Return_Auth_Data replaced with the found heading. The final step below copies that
            ' heading into the search box, so with a match the box ends up showing the stored
            ' heading, and without one it shows the caller's text.
            Call SearchByID(Me.AuthID)
            If dgvSearchAuth.RowCount > 0 Then
                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                txtSearchAuth.Text = Return_Auth_Data
                Return_Auth_Data = txtMarcHeading.Text
                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                Application.DoEvents()
            End If

        End If

        ' กรณีที่ auth id ยังไม่มี ให้เอาระเบียนที่ include ค้นคำที่ extract ได้มา ตรวจเช็ค

        If Return_Auth_Data <> "" Then
            txtSearchAuth.Text = Return_Auth_Data
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dt As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
        dgvSearchAuth.Rows.Clear()
        Call Bind_Result(dt)

    End Sub

    ''' <summary>
    ''' A click anywhere in a result row makes that row the selection and records its status for
    ''' Check_Auth_Status. A click on column 7, the Ref flag in Bind_Result's order, on a non-empty
    ''' flag also switches to the reference view and starts a new history containing only this
    ''' heading.
    ''' </summary>
    Private Sub dgvSearchAuth_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick
        If dgvSearchAuth.CurrentRow Is Nothing Then Exit Sub
        txtMarcHeading.Text = dgvSearchAuth.CurrentRow.Cells("ColRealContent").Value.ToString
        Return_Auth_Data = txtMarcHeading.Text
        Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
        Application.DoEvents()
        AuthStatus = dgvSearchAuth.CurrentRow.Cells("ColAuthStatus").Value.ToString
        AuthID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString

        Select Case dgvSearchAuth.CurrentCell.ColumnIndex
            Case 7
                If dgvSearchAuth.CurrentCell.Value.ToString <> "" Then
                    Me.SplitContainer2.Panel2Collapsed = False
                    Me.SplitContainer2.Panel1Collapsed = True

                    Dim heading_id As String = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
                    Call Bind_LCSH(heading_id)

                    ' The history is reset to one current entry, so both navigation buttons are
                    ' disabled.
                    dt_traverse.Rows.Clear()
                    dt_traverse.Rows.Add(heading_id, "1")

                    tsbBack.Enabled = False
                    tsbForward.Enabled = False
                End If
            Case Else
        End Select
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.SplitContainer2.Panel2Collapsed = True
        Me.SplitContainer2.Panel1Collapsed = False
    End Sub

    ''' <summary>
    ''' Returns from the reference view to the search results without changing the current
    ''' selection.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchList.Click
        Me.SplitContainer2.Panel2Collapsed = True
        Me.SplitContainer2.Panel1Collapsed = False
    End Sub

    ''' <summary>
    ''' Selecting a reference row returns its catalog (MARC) text and ID, not those of the main
    ''' heading.
    ''' </summary>
    Private Sub dgvHeadingView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHeadingView.CellClick
        txtMarcHeading.Text = dgvHeadingView.CurrentRow.Cells("Ref_catalog").Value.ToString
        Return_Auth_Data = txtMarcHeading.Text
        Return_Auth_ID = dgvHeadingView.CurrentRow.Cells("Ref_authid").Value.ToString
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Navigates into a reference. Every history entry after the current one is dropped, and the
    ''' new heading is appended as current. With A, B (current), C, opening D gives A, B, D with
    ''' current_traverse 2.
    ''' </summary>
    Private Sub dgvHeadingView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHeadingView.CellDoubleClick

        Dim heading_id As String = dgvHeadingView.CurrentRow.Cells("Ref_authid").Value.ToString

        '--------------------------------------------------------------
        Dim removeidx As Integer = dt_traverse.Rows.Count - 1
        ' Removal walks backwards from the end and stops at the entry marked "1", so that entry
        ' and all before it are kept.
        For idx As Integer = removeidx To 0 Step -1
            If dt_traverse.Rows(idx)("REMARK").ToString <> "1" Then
                dt_traverse.Rows.RemoveAt(idx)
            Else
                Exit For
            End If
        Next
        Call Bind_LCSH(heading_id)
        tsbBack.Enabled = True
        tsbForward.Enabled = False

        ' All marks are cleared before the new entry is added, so exactly one row carries "1".
        For Each dr As DataRow In dt_traverse.Rows
            dr("REMARK") = ""
        Next

        dt_traverse.Rows.Add(heading_id, "1")
        current_traverse = dt_traverse.Rows.Count - 1
    End Sub


    ''' <summary>
    ''' Moves the "1" mark one entry back and shows that heading. It relies on the button being
    ''' disabled when the first entry is current, because otherwise row i - 1 would be index -1.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBack.Click
        Dim i As Integer = 0

        For Each dr As DataRow In dt_traverse.Rows
            If dr("REMARK").ToString = "1" Then
                dt_traverse.Rows(i)("REMARK") = ""
                dt_traverse.Rows(i - 1)("REMARK") = "1"
                Call Bind_LCSH(dt_traverse.Rows(i - 1)("AUTHID").ToString)
                current_traverse = i - 1
                Exit For
            End If

            i = i + 1
        Next

        'Disable Tool Back 
        If dt_traverse.Rows.Count > 0 Then
            ' Back is disabled once the first entry is current, and Forward is enabled because at
            ' least one later entry now exists.
            If dt_traverse.Rows(0).Item("REMARK").ToString = "1" Then
                tsbBack.Enabled = False
            End If

            If dt_traverse.Rows.Count > 1 Then
                tsbForward.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Forward steps from current_traverse, not from the REMARK marks; both are kept in step by the
    ''' back and double-click handlers.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbForward.Click
        Dim last_i As Integer = dt_traverse.Rows.Count - 1 'จำนวนข้อมูลทั้งหมด

        If current_traverse < last_i Then  ' อยู่กลางๆ ไม่ได้อยู่ท้ายสุด
            Call Bind_LCSH(dt_traverse.Rows(current_traverse + 1)("AUTHID").ToString)
            dt_traverse.Rows(current_traverse)("REMARK") = ""
            dt_traverse.Rows(current_traverse + 1)("REMARK") = "1"
            current_traverse += 1

        End If
        tsbBack.Enabled = True

        ' Forward is disabled once the last entry is current.
        If dt_traverse.Rows.Count > 1 And dt_traverse.Rows(dt_traverse.Rows.Count - 1).Item("REMARK").ToString = "1" Then
            tsbForward.Enabled = False
        End If
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Call GenNewAuth()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs FilterSearchAuth, the same search as the search button.
    ''' </summary>
    Private Sub txtSearchAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchAuth.KeyDown
        If e.KeyCode = Keys.Return Then
            Call FilterSearchAuth()
        End If

    End Sub

    ''' <summary>
    ''' These check boxes only show or hide the display and MARC columns; the data in the grid stays
    ''' the same.
    ''' </summary>
    Private Sub cbLCSH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLCSH.CheckedChanged
        If cbLCSH.Checked = True Then
            dgvSearchAuth.Columns("ColAuthDisplay").Visible = True
        Else
            dgvSearchAuth.Columns("ColAuthDisplay").Visible = False
        End If
    End Sub

    Private Sub cbMARC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMARC.CheckedChanged
        If cbMARC.Checked = True Then
            dgvSearchAuth.Columns("ColRealContent").Visible = True
        Else
            dgvSearchAuth.Columns("ColRealContent").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' OK does not close the dialog directly; Check_Auth_Status sets DialogResult only for an
    ''' acceptable status.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call Check_Auth_Status()
    End Sub

    Private Sub dgvHeadingMain_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHeadingMain.CellContentClick

    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FilterSearchAuth()
    End Sub
    ''' <summary>
    ''' Exact-match lookup with creation, run from its toolbar button and using whichever source the
    ''' last search or radio click left in SourceFlag. Convert_Content can empty the search box or
    ''' stop early, but its Exit Sub only leaves Convert_Content, so the empty check here is what
    ''' stops this method.
    ''' </summary>
    Private Sub GenNewAuth()
        Dim re As New DbExecute
        dgvSearchAuth.Rows.Clear()
        Convert_Content()
        If txtSearchAuth.Text = "" Then Exit Sub

        Select Case SourceFlag
            Case "local"
                ' FCGN builds the exact-match SQL string; it runs without parameters, and any
                ' match is bound instead of creating a duplicate.
                strSQL = FCGN.Gen_Search_SQL_Exactly(txtSearchAuth.Text, AuthType, AuthTag)
                Dim confirm_dt As DataTable = re.GetRows(strSQL)

                If confirm_dt.Rows.Count > 0 Then
                    Call Bind_Result(confirm_dt)
                Else
                    Dim auth_id As String = FCGN.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                    Call SearchByID(auth_id)

                    If dgvSearchAuth.RowCount > 0 Then
                        txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                        Return_Auth_Data = txtMarcHeading.Text
                        Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                        Application.DoEvents()
                    End If
                End If
            Case "UCTAL"
                ' In UCTAL mode the text is corrected remotely first; if the user declines the
                ' correction, nothing is searched or created.
                Dim new_content As String = auth.ReSyntatic(txtSearchAuth.Text)
                If new_content <> txtSearchAuth.Text Then
                    Select Case MessageBox.Show("มีการลงรายการผิดพลาด " & txtSearchAuth.Text & " ควรมีการลงรายการเป็น " & new_content & "รายการจะถูกเปลี่ยนแปลงให้ถูกต้อง และนำไปตรวจสอบกับฐานข้อมูลสหบรรณานุกรมอีกครั้ง คูณต้องการยืนยันการเปลี่ยนแปลงข้อมูลหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.OK
                            txtSearchAuth.Text = new_content
                            SearchFlag = "MARC"
                            Application.DoEvents()

                        Case Windows.Forms.DialogResult.Cancel
                            Exit Sub
                    End Select
                End If

                ' The exact remote search always runs after an accepted or unneeded correction,
                ' and creation is offered only when it finds no rows.
                Dim dt As DataTable = auth.SearchAuthExactly(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
                If dt.Rows.Count = 0 Then
                    Select Case MessageBox.Show("ไม่พบรายการคุณต้องการเพิ่มรายการ " & txtSearchAuth.Text & " ในฐานข้อมูลสหบรรณานุกรมใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.OK
                            Dim auth_id As String = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                            dt = auth.SearchByID(auth_id)

                            Call Bind_Result(dt)

                            If dgvSearchAuth.RowCount > 0 Then
                                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                                Return_Auth_Data = txtMarcHeading.Text
                                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                                Application.DoEvents()
                            End If
                        Case Windows.Forms.DialogResult.Cancel
                    End Select
                Else
                    Bind_Result(dt)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Normalises the search box into MARC form, based on its first character. Text that starts
    ''' with the configured delimiter is only passed through Check_Format. Text that starts with $,
    ''' |, \ or ^ has that first marker replaced by the delimiter and the first content letter
    ''' capitalised. Plain text becomes the delimiter, "a", then the text with its first letter
    ''' upper-cased.
    ''' </summary>
    Private Sub Convert_Content()
        txtSearchAuth.Text = Trim(txtSearchAuth.Text)
        ' On empty input the user is warned and the method returns before SearchFlag is touched;
        ' callers must check the text themselves.
        If txtSearchAuth.Text = "" Then
            MessageBox.Show("กรุณากรอกคำค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim subfield_str As String = ""
        Dim content_str As String = ""

        If txtSearchAuth.Text.Length > 0 Then
            'รับค่าจาก textbox
            Select Case Me.txtSearchAuth.Text.Substring(0, 1)
                Case Me.SubfieldCode '--------------กรณีที่เป็นระเบียน MARC
                    subfield_str = FCGN.Check_Format(txtSearchAuth.Text)
                    txtSearchAuth.Text = subfield_str

                Case "$", "|", "\", "^" '------กรณีที่ User พิมพ์แทน subfield code ทั้ง 4 
                    ' The marker and subfield letter take two characters, so at least one content
                    ' character is required: "$aD" passes, and "$a" is rejected and cleared.
                    If txtSearchAuth.Text.Length < 3 Then
                        MessageBox.Show("กรุณากรอกคำค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtSearchAuth.Text = ""
                        Exit Sub
                    End If
                    ' "$aDogs" becomes the delimiter plus "a" plus "Dogs". Only this first marker
                    ' is replaced; later $, |, \ or ^ characters are left as typed.
                    content_str = txtSearchAuth.Text.Substring(2, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(3).ToString
                    subfield_str = Me.SubfieldCode & txtSearchAuth.Text.Substring(1, 1).ToString & content_str
                    txtSearchAuth.Text = subfield_str

                Case Else '--------------กรณีที่เป็นระเบียน LCSH + Conver เป็นระเบียนมาตรฐาน MARC
                    content_str = txtSearchAuth.Text.Substring(0, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(1).ToString
                    subfield_str = Me.SubfieldCode & "a" & content_str

                    ' In plain text every $, |, \ or ^ is treated as a typed subfield marker and
                    ' replaced with the delimiter, including ones inside the heading content.
                    subfield_str = subfield_str.Replace("$", Me.SubfieldCode).ToString
                    subfield_str = subfield_str.Replace("|", Me.SubfieldCode).ToString
                    subfield_str = subfield_str.Replace("\", Me.SubfieldCode).ToString
                    subfield_str = subfield_str.Replace("^", Me.SubfieldCode).ToString

                    subfield_str = FCGN.Check_Format(subfield_str)
                    txtSearchAuth.Text = subfield_str
            End Select

        End If

        ' Normalised text is always MARC, so later searches in the same action compare against
        ' AUTHVIEWCATALOG.
        SearchFlag = "MARC"

    End Sub

    ''' <summary>
    ''' Looks up one record by ID and binds it straight into dgvSearchAuth; Bind_Result selects it
    ''' automatically when it is the only row.
    ''' </summary>
    Sub SearchByID(ByVal auth_id As String)
        Dim dt As New DataTable("AuthResult")
        dt.Columns.Add("authid")
        dt.Columns.Add("authviewopac")
        dt.Columns.Add("authviewcatalog")
        dt.Columns.Add("seestatus")
        dt.Columns.Add("seealsostatus")
        dt.Columns.Add("authstatus")
        dt.Columns.Add("typenamethai")
        dt.Columns.Add("typenameeng")
        dt.Columns.Add("authtag")
        dt.Columns.Add("seeid")

        Dim params As New List(Of SQLParam)
        Dim sql As String = ""

        sql = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng "
        sql += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        sql += " where a.authid = :AuthID"
        sql += " and a.typeid = b.typeid"
        sql += " order by lower(a.authviewopac) asc"
        params.Add(New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))

        If sql <> "" Then
            Dim re As New DbExecute
            dt = re.GetRows(sql, params.ToArray)

            Call Bind_Result(dt)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two radio buttons exclusive and SourceFlag in step with whichever is checked.
    ''' </summary>
    Private Sub rbUCTALSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbUCTALSearch.Click
        If rbUCTALSearch.Checked = False Then
            rbUCTALSearch.Checked = False
            rbLocalSearch.Checked = True
            SourceFlag = "local"
        Else
            rbUCTALSearch.Checked = True
            rbLocalSearch.Checked = False
            SourceFlag = "UCTAL"
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the UCTAL handler, so a click on either button leaves exactly one checked.
    ''' </summary>
    Private Sub rbLocalSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLocalSearch.Click
        If rbLocalSearch.Checked = False Then
            rbLocalSearch.Checked = False
            rbUCTALSearch.Checked = True
            SourceFlag = "UCTAL"
        Else
            rbLocalSearch.Checked = True
            rbUCTALSearch.Checked = False
            SourceFlag = "local"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' TextBox1 must hold an integer, because CInt raises an exception on any other text.
        TestConstructCase(CInt(TextBox1.Text))
    End Sub

    ''' <summary>
    ''' A double-click on a result row acts like OK, after the CellClick handler has already made
    ''' that row the selection.
    ''' </summary>
    Private Sub dgvSearchAuth_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        Call Check_Auth_Status()
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        ' Closing without going through Check_Auth_Status leaves DialogResult as Cancel, so the
        ' caller ignores the return properties.
        Me.Close()
    End Sub
End Class
