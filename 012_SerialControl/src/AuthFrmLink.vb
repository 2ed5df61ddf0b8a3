' Lets a user find an authority heading of one type and tag, choose a row in a grid, and hand its
' text and id back through ReturnAuth and ReturnAuthID. The constructor stores the type, tag and
' starting id and sets the group box title. Load builds the status icon tables, reads the subfield
' delimiter, then shows the starting record through SearchByID. A search first rewrites the typed
' text with Convert_Content and builds parameterised SQL into the shared searchParams list;
' Bind_Result then fills the grid, or offers to create a new record when nothing matches. Clicking
' the link column expands related headings beneath a row, and OK closes with DialogResult.OK only
' after the see and status checks pass.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public NotInheritable Class AuthFrmLink
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Creates authority records when no match exists; the id it returns is passed straight to
    ''' SearchByID for display.
    ''' </summary>
    Dim FCGAR As New FcGenerateAuthRec
    ''' <summary>
    ''' Shared by every query method, and each one overwrites it before use, so it only ever holds
    ''' the last statement built.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Also shared: SearchByID, Search_Auth, tsbNewCate, the cell click and the merge lookup all
    ''' reassign it, so read it only right after the query that set it.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Set once by the constructor. AuthType and AuthTag choose both the title text and the search
    ''' filters; in the search SQL the value "0" means no filter on that column.
    ''' </summary>
    Dim AuthType, AuthTag, BibTag, AuthorityID As String
    ''' <summary>
    ''' Chooses the Thai or English type name column when rows are added. It starts as "en" and no
    ''' code here changes it; with any value other than "th" or "en", no grid row is added at all.
    ''' </summary>
    Dim Word_Lang As String = "en"
    ''' <summary>
    ''' Starts as "0" so OK can proceed before any row is clicked. A cell click and Bind_Result
    ''' refresh it; double click leaves it as it was.
    ''' </summary>
    Dim SeeStatus As String = "0"
    ''' <summary>
    ''' Holds the text read from the ColAuthStatus cell. Check_Auth_Status treats only "deleted" and
    ''' "merged" specially, so the starting value "2" lets OK close the form before any row is read.
    ''' </summary>
    Dim AuthStatus As String = "2"
    ''' <summary>
    ''' These message texts are fetched once through getMessage when the form is created, not on
    ''' each use.
    ''' </summary>
    Dim Alert_FillKeyword As String = getMessage("โปรดกรอกคำค้น")
    ''' <summary>
    ''' This table and the next three each get one row holding a 16x16 icon in Load. Every
    ''' row-adding method reads Rows(0) of the matching table, so Load must run before any row is
    ''' bound.
    ''' </summary>
    Dim dt_pic_complete As New DataTable
    Dim dt_pic_incomplete As New DataTable
    Dim dt_pic_merge As New DataTable
    Dim dt_pic_delete As New DataTable
    ''' <summary>
    ''' The character that marks subfields, read from lib_parameter in Load. Check_Format and
    ''' Convert_Content depend on it, so no search can be normalised before Load has run.
    ''' </summary>
    Dim Subfieldcode As String
    ''' <summary>
    ''' Set by SearchByID, Bind_Result, cell clicks and double clicks; the two properties below
    ''' expose them to the caller after the dialog closes.
    ''' </summary>
    Dim Return_Auth_Data, Return_Auth_ID As String
    ''' <summary>
    ''' The create prompt in Bind_Result is built as this text, then the search text, then the
    ''' second part.
    ''' </summary>
    Dim Alert_Create_Seealso1 As String = getMessage("ไม่มีระเบียน ")
    Dim Alert_Create_Seealso2 As String = getMessage(" คุณต้องการบันทึกรายการดังกล่าวเป็นระเบียนใหม่เพื่อเชื่อมโยงใช่หรือไม่")
    ''' <summary>
    ''' Filled by Gen_Search_SQL or Gen_Search_SQL_Exactly and read by their callers through
    ''' ToArray, so the SQL string and its parameters must come from the same call.
    ''' </summary>
    Dim searchParams As New List(Of SQLParam)
    ''' <summary>
    ''' Returns the chosen heading with one final period: a trailing period is removed, the text is
    ''' trimmed, and "." is appended. For example, "$aSmith." and "$aSmith" both give "$aSmith.".
    ''' </summary>
    Public ReadOnly Property ReturnAuth As String
        Get
            ' A null or blank choice returns an empty string rather than a lone period.
            If Return_Auth_Data Is Nothing OrElse Return_Auth_Data.Trim.Length = 0 Then
                Return ""
            End If
            If Return_Auth_Data.Substring(Return_Auth_Data.Length - 1, 1).ToString = "." Then
                ' The getter writes the shortened text back into the field, so the stored value no
                ' longer ends in the period after the first read.
                Return_Auth_Data = Return_Auth_Data.Substring(0, Return_Auth_Data.Length - 1).ToString
            End If
            Return Trim(Return_Auth_Data) & "."
        End Get
    End Property
    ''' <summary>
    ''' Nothing until SearchByID, Bind_Result, a click or a double click sets it.
    ''' </summary>
    Public ReadOnly Property ReturnAuthID As String
        Get
            Return Return_Auth_ID
        End Get
    End Property
    ''' <summary>
    ''' Type and tag are stored before ShowSearchInfo, which queries with them. The starting id is
    ''' kept for Load, which passes it to SearchByID once the icon tables and delimiter exist.
    ''' </summary>
    Public Sub New(ByVal type_id As String, ByVal auth_tag As String, ByVal bib_tag As String, ByVal auth_id As String)
        InitializeComponent()
        AuthType = type_id
        AuthTag = auth_tag
        BibTag = bib_tag
        AuthorityID = auth_id
        ShowSearchInfo()
    End Sub
    ''' <summary>
    ''' Loads one record by id and appends it as row number 1. It does not clear the grid, so
    ''' callers clear it first when needed. If the id matches nothing, the grid, the search box and
    ''' the return values stay as they were. On success the record's catalogue text fills the search
    ''' box and becomes the return value.
    ''' </summary>
    Public Sub SearchByID(ByVal auth_id As String)
        Dim db As New DbExecute
        ' Same column list as the search queries, so rows built here and rows built in Bind_Result
        ' share one layout.
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        strSQL &= " where authid = :AuthID "

        strSQL &= " and a.TYPEID = b.TYPEID"

        strSQL &= " order by substr(AUTHVIEWCATALOG,100) ASC"
        dt = db.GetRows(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Exit Sub
        End If
        txtSearchAuth.Text = dt.Rows(0).Item("AUTHVIEWCATALOG").ToString
        Dim no As Integer = 1 'ลำดับที่ของการแสดงผล แต่ละครั้งจะเริ่มที่ 1
        Dim mypic As String = "Not completed"
        Dim statusText As String = "" 'New : ถ้าเป็นรายการใหม่ แต่เป็น "" ถ้าเป็นรายการเก่า
        ' Cells are added in grid column order: number, type name, tag, id, icon, display text,
        ' link text, status word, see status, see id, see-also status, catalogue text. The link
        ' text is always empty here, unlike in Bind_Result.
        Select Case Word_Lang
            Case "th"
                ' AUTHSTATUS values "0" to "3" map to deleted, incompleted, completed and merged,
                ' each with its icon; any other value adds no row.
                Select Case dt.Rows(0).Item("AUTHSTATUS").ToString
                    Case "0"
                        mypic = "deleted"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "1"
                        mypic = "incompleted"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "2"
                        mypic = "completed"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "3"
                        mypic = "merged"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                End Select
            Case "en"
                Select Case dt.Rows(0).Item("AUTHSTATUS").ToString
                    Case "0"
                        mypic = "deleted"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "1"
                        mypic = "incompleted"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "2"
                        mypic = "completed"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "3"
                        mypic = "merged"
                        dgvSearchAuth.Rows.Add(no.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, statusText, mypic, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                End Select
        End Select
        dgvSearchAuth.CurrentRow.Selected = True
        Return_Auth_Data = txtSearchAuth.Text
        Return_Auth_ID = auth_id
        ' AuthStatus is read back from the grid's current row, and Check_Auth_Status later
        ' compares it with "deleted" and "merged".
        AuthStatus = dgvSearchAuth.CurrentRow.Cells("ColAuthStatus").Value.ToString
    End Sub
    ''' <summary>
    ''' Builds the group box title as "type name : tag detail" from two lookups; for example, type X
    ''' with tag detail Y gives "X : Y". English columns are used when SysCulture is "en" in any
    ''' letter case, and Thai columns otherwise. Both lookups read Rows(0) directly, so the type and
    ''' the tag must exist in LIB_AUTHTYPE and LIB_AUTHLINKTYPE.
    ''' </summary>
    Public Sub ShowSearchInfo()
        Dim db As New DbExecute
        Dim title As String = ""

        strSQL = "select TYPENAMETHAI, TYPENAMEENG"
        strSQL &= " from LIB_AUTHTYPE"

        strSQL &= " where TYPEID = :AuthType "

        strSQL &= " order by TYPEID ASC"
        dt = db.GetRows(strSQL, New SQLParam(":AuthType", AuthType, OracleDbType.Varchar2, 100))

        ' The expression compares (SysCulture = "en") with True, so it is a plain equality test.
        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" = True Then 'ภาษาอังฤษ
            title = dt.Rows(0).Item("TYPENAMEENG").ToString
        Else 'ภาษาไทย
            title = dt.Rows(0).Item("TYPENAMETHAI").ToString
        End If

        strSQL = "select TAGDETAILTHAI, TAGDETAILENG"
        strSQL &= " from LIB_AUTHLINKTYPE"

        strSQL &= " where TYPEID = :AuthType "

        strSQL &= " and TAGID = :AuthTag "

        strSQL &= " order by TAGID ASC"
        dt = db.GetRows(strSQL, New SQLParam(":AuthType", AuthType, OracleDbType.Varchar2, 100), _
                        New SQLParam(":AuthTag", AuthTag, OracleDbType.Varchar2, 100))

        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" = True Then 'ภาษาอังฤษ
            title &= " : " & dt.Rows(0).Item("TAGDETAILENG").ToString
        Else 'ภาษาไทย
            title &= " : " & dt.Rows(0).Item("TAGDETAILTHAI").ToString
        End If
        GrpSearchDetail.Text = title
    End Sub
    ''' <summary>
    ''' Rebuilds a delimited heading into canonical form. Every delimiter becomes Subfieldcode, and
    ''' each subfield keeps its code character but uppercases the first character of its content. A
    ''' final period on the last subfield is dropped. Text before the first delimiter is discarded.
    ''' Subfields shorter than two characters are skipped. For example, with
    ''' Subfieldcode "$", "|asmith|djohn." becomes "$aSmith$dJohn".
    ''' </summary>
    Private Function Check_Format(ByVal check_auth_content As String) As String
        Dim SubfieldcodeTh() As String = New String() {}
        ' All four accepted delimiter characters are first turned into Subfieldcode, so the split
        ' below sees only one separator.
        check_auth_content = check_auth_content.Replace("|", Subfieldcode).ToString.Replace("\", Subfieldcode).ToString.Replace("$", Subfieldcode).ToString.Replace("^", Subfieldcode).ToString
        ' CChar takes the first character of Subfieldcode. Element 0 holds any text before the
        ' first delimiter, and the loop starts at 1, which is why that text is dropped.
        SubfieldcodeTh = check_auth_content.Split(CChar(Subfieldcode))

        Dim status As String = ""
        For i As Integer = 1 To SubfieldcodeTh.Length - 1
            If SubfieldcodeTh(i).Length < 2 Then Continue For
            ' Within each piece, character 0 is the subfield code and character 1 is the first
            ' content letter, which is uppercased; the rest follows unchanged. For example,
            ' "asmith" gives code "a", then "S", then "mith".
            Dim subcode As String = SubfieldcodeTh(i).Substring(1, 1).ToUpper.ToString
            Dim content As String = SubfieldcodeTh(i).Substring(2).ToString
            ' Only the last piece loses a trailing period; earlier subfields keep theirs, so
            ' "$aSmith.$dJohn." becomes "$aSmith.$dJohn".
            If i = SubfieldcodeTh.Length - 1 Then
                If SubfieldcodeTh(i).Substring(SubfieldcodeTh(i).Length - 1, 1).ToString = "." Then
                    status &= Subfieldcode & SubfieldcodeTh(i).Substring(0, 1).ToString & subcode & content.Substring(0, content.Length - 1).ToString
                Else
                    status &= Subfieldcode & SubfieldcodeTh(i).Substring(0, 1).ToString & subcode & content
                End If
            Else
                status &= Subfieldcode & SubfieldcodeTh(i).Substring(0, 1).ToString & subcode & content
            End If
        Next
        status = Trim(status)
        Return status
    End Function
    ''' <summary>
    ''' Rewrites the search box into delimited form before every search, choosing a path by the
    ''' first character. Text starting with Subfieldcode is fully reformatted, text starting with
    ''' another delimiter has only its first subfield rebuilt, and plain text is treated as subfield
    ''' "a". Blank input shows a warning and leaves the box empty, which both callers test before
    ''' stopping.
    ''' </summary>
    Private Sub Convert_Content()
        txtSearchAuth.Text = Trim(txtSearchAuth.Text)
        If txtSearchAuth.Text = "" Then
            MessageBox.Show(Alert_FillKeyword, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim auth_str, auth_str_main As String
        auth_str = ""
        auth_str_main = ""
        If txtSearchAuth.Text.Length > 0 Then
            ' Select Case tests its cases in order, so when Subfieldcode is itself "$", "|", "\"
            ' or "^", the first case wins.
            Select Case txtSearchAuth.Text.Substring(0, 1)
                Case Subfieldcode
                    auth_str = Check_Format(txtSearchAuth.Text)
                    txtSearchAuth.Text = auth_str
                Case "$", "|", "\", "^"
                    ' Needs at least three characters: delimiter, code and one content letter.
                    ' With Subfieldcode "$", "|asmith|djohn" becomes "$aSmith|djohn", because
                    ' later delimiters are not converted in this branch.
                    auth_str_main = txtSearchAuth.Text.Substring(2, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(3).ToString
                    auth_str = Subfieldcode & txtSearchAuth.Text.Substring(1, 1).ToString & auth_str_main
                    txtSearchAuth.Text = auth_str
                Case Else
                    ' Example with Subfieldcode "$": "smith, john." becomes "$aSmith, john.", and
                    ' Check_Format then drops the final period, giving "$aSmith, john". Any
                    ' delimiter typed inside the text starts a new subfield here.
                    auth_str_main = txtSearchAuth.Text.Substring(0, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(1).ToString
                    auth_str = Subfieldcode & "a" & auth_str_main
                    auth_str = auth_str.Replace("$", Subfieldcode).ToString
                    auth_str = auth_str.Replace("|", Subfieldcode).ToString
                    auth_str = auth_str.Replace("\", Subfieldcode).ToString
                    auth_str = auth_str.Replace("^", Subfieldcode).ToString
                    auth_str = Check_Format(auth_str)
                    txtSearchAuth.Text = auth_str
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Builds a prefix search that ignores case and spaces. The normalised text is lowercased,
    ''' stripped of spaces and given a trailing "%", then matched against AUTHVIEWCATALOG treated
    ''' the same way; for example, "$aSmith, John" becomes the pattern "$asmith,john%". AuthType "0"
    ''' searches every type and AuthTag "0" every tag; any other value adds an equality filter.
    ''' </summary>
    Private Function Gen_Search_SQL() As String
        Dim search_str As String = txtSearchAuth.Text
        ' Cleared here so that only this call's parameters reach GetRows when the caller passes
        ' searchParams right afterwards.
        searchParams.Clear()
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        strSQL &= " where "
        Select Case AuthType
            Case "0"
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) like :SearchStr"
                searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", "") & "%", OracleDbType.Varchar2, 4000))
            Case Else
                strSQL &= " a.TYPEID = :AuthType"
                searchParams.Add(New SQLParam(":AuthType", AuthType, OracleDbType.Varchar2, 100))
                Select Case AuthTag
                    Case "0"
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) like :SearchStr"
                        searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", "") & "%", OracleDbType.Varchar2, 4000))
                    Case Else
                        strSQL &= " and"
                        strSQL &= " AUTHTAG = :AuthTag"
                        searchParams.Add(New SQLParam(":AuthTag", AuthTag, OracleDbType.Varchar2, 100))
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) like :SearchStr"
                        searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", "") & "%", OracleDbType.Varchar2, 4000))
                End Select
        End Select
        ' The join is appended after the branches, so it applies in every case; each branch has
        ' already put one filter after "where", so the "and" always follows a condition.
        strSQL &= " and a.TYPEID = b.TYPEID"

        strSQL &= " order by AUTHVIEWCATALOG ASC"
        Return strSQL
    End Function
    ''' <summary>
    ''' Uses the same filters as Gen_Search_SQL but with "=" and no "%", so only a heading equal to
    ''' the typed text, ignoring case and spaces, matches. tsbNewCate uses it to decide whether a
    ''' new record is needed.
    ''' </summary>
    Private Function Gen_Search_SQL_Exactly() As String
        Dim search_str As String = txtSearchAuth.Text
        searchParams.Clear()
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        strSQL &= " where "
        Select Case AuthType
            Case "0"
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = :SearchStr"
                searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", ""), OracleDbType.Varchar2, 4000))
            Case Else
                strSQL &= " a.TYPEID = :AuthType"
                searchParams.Add(New SQLParam(":AuthType", AuthType, OracleDbType.Varchar2, 100))
                Select Case AuthTag
                    Case "0"
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = :SearchStr"
                        searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", ""), OracleDbType.Varchar2, 4000))
                    Case Else
                        strSQL &= " and"
                        strSQL &= " AUTHTAG = :AuthTag"
                        searchParams.Add(New SQLParam(":AuthTag", AuthTag, OracleDbType.Varchar2, 100))
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = :SearchStr"
                        searchParams.Add(New SQLParam(":SearchStr", search_str.ToLower.Replace(" ", ""), OracleDbType.Varchar2, 4000))
                End Select
        End Select
        strSQL &= " and a.TYPEID = b.TYPEID"

        strSQL &= " order by substr(AUTHVIEWCATALOG,100) ASC"
        Return strSQL
    End Function
    ''' <summary>
    ''' Runs a prefix search from the box; the search button and the Enter key both call it. The
    ''' grid is cleared first, so a blank box leaves it empty. An empty result is handled inside
    ''' Bind_Result, which then offers to create a record.
    ''' </summary>
    Public Sub Search_Auth()
        Dim db As New DbExecute
        dgvSearchAuth.Rows.Clear()

        Convert_Content()
        If txtSearchAuth.Text = "" Then
            Exit Sub
        End If

        strSQL = Gen_Search_SQL()

        dt = db.GetRows(strSQL, searchParams.ToArray())
        Bind_Result(dt)
    End Sub
    ''' <summary>
    ''' Replaces the grid with one numbered row per result. It then makes the first row's heading,
    ''' id and see status the default choice, so OK works without a click. When dt has no rows, it
    ''' instead asks whether to create a new record from the search text and, on OK, shows that
    ''' record through SearchByID.
    ''' </summary>
    Public Sub Bind_Result(ByVal dt As DataTable)
        dgvSearchAuth.Rows.Clear()
        Dim no As Integer = 1 'ลำดับที่ของการแสดงผล แต่ละครั้งจะเริ่มที่ 1
        Dim mypic As String = "Not completed"
        Dim statusText As String = "" 'New : ถ้าเป็นรายการใหม่ แต่เป็น "" ถ้าเป็นรายการเก่า
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows

                statusText = ""
                ' "Ref" goes into the link column when the row has see-also links or a see status
                ' of "1" or "2"; the cell click handler expands such rows.
                If dr("SEEALSOSTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "2" Then
                    statusText = "Ref"
                Else
                    statusText = ""
                End If

                Select Case Word_Lang
                    Case "th"
                        Select Case dr("AUTHSTATUS").ToString
                            Case "0"
                                mypic = "deleted"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                mypic = "incompleted"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                mypic = "completed"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                mypic = "merged"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                        End Select
                    Case "en"
                        Select Case dr("AUTHSTATUS").ToString
                            Case "0"
                                mypic = "deleted"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                mypic = "incompleted"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                mypic = "completed"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                mypic = "merged"
                                dgvSearchAuth.Rows.Add(no.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dr("SEARCHRESULT").ToString, statusText, mypic, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString, dr("AUTHVIEWCATALOG").ToString)
                        End Select
                End Select
                ' The counter advances for every result row, including any whose status value
                ' added no grid row.
                no = no + 1
            Next
            ' The first grid row is the default choice whatever its status, until a click changes
            ' it.
            Return_Auth_Data = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
            Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
            SeeStatus = dgvSearchAuth.Rows(0).Cells("ColSeeStatus").Value.ToString
            ' AuthStatus comes from CurrentRow, while the other three values come from Rows(0).
            AuthStatus = dgvSearchAuth.CurrentRow.Cells("ColAuthStatus").Value.ToString
            Dim fntStrike As New Font("Courier New", 12, FontStyle.Strikeout, GraphicsUnit.Point, 0)
            ' The struck-through font keeps the form's font family and size. Rows with see status
            ' "1" are greyed and struck through, and OK refuses them.
            Dim fntStrike2 As New Font(Font, FontStyle.Strikeout)
            For Each dgvRow As DataGridViewRow In dgvSearchAuth.Rows
                'ถ้าเป็นรายการที่เป็นรายการเปลี่ยน ให้ตกขีดฆ่า
                If dgvRow.Cells("ColSeeStatus").Value.ToString = "1" Then
                    dgvRow.Cells("ColAuthDisplay").Style.ForeColor = Color.Gray
                    dgvRow.Cells("ColAuthDisplay").Style.Font = fntStrike2
                End If
            Next
        Else
            Select Case MessageBox.Show(Alert_Create_Seealso1 & txtSearchAuth.Text & Alert_Create_Seealso2, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.OK
                    Dim auth_id As String
                    ' The returned id is loaded into the cleared grid by SearchByID, which also
                    ' puts the new heading in the search box.
                    auth_id = FCGAR.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                    SearchByID(auth_id)
                Case Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub
    Private Sub tsbSearchCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchCate.Click
        Search_Auth()
    End Sub

    ''' <summary>
    ''' Creates a heading from the box only if no exact match exists. An exact hit is bound like a
    ''' search result; otherwise a record is generated without asking and shown through SearchByID.
    ''' Unlike Search_Auth, a near match found by prefix does not stop creation here.
    ''' </summary>
    Private Sub tsbNewCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewCate.Click
        Dim db As New DbExecute
        dgvSearchAuth.Rows.Clear()
        Convert_Content()
        If txtSearchAuth.Text = "" Then
            Exit Sub
        End If

        strSQL = Gen_Search_SQL_Exactly()
        dt = db.GetRows(strSQL, searchParams.ToArray())
        If dt.Rows.Count > 0 Then
            Bind_Result(dt)
        Else
            Dim auth_id As String
            auth_id = FCGAR.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
            SearchByID(auth_id)
        End If
    End Sub

    Private Sub txtSearchAuth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchAuth.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search_Auth()
        End If
    End Sub
    ''' <summary>
    ''' Order matters here: the icon tables are built first because every row-adding method reads
    ''' them, and Subfieldcode is loaded before any text is normalised; only then is the starting
    ''' record shown.
    ''' </summary>
    Private Sub AuthFrmLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dt_pic_complete.Columns.Add("authid", GetType(String))
        dt_pic_complete.Columns.Add("authsymbol", GetType(Bitmap))
        ' The "1" fills only the id column; the loop below sets the icon on that single row.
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
        Dim db As New DbExecute
        strSQL = "select value from lib_parameter where keyid = :KeyID "
        ' The delimiter comes from lib_parameter as a single value; Check_Format uses only its
        ' first character.
        Subfieldcode = db.GetResult(strSQL, New SQLParam(":KeyID", "2", OracleDbType.Varchar2, 100))

        Me.SearchByID(AuthorityID)
    End Sub
    ''' <summary>
    ''' Every click first makes the clicked row the choice by copying its see status, status word,
    ''' heading and id. Clicking the link column (index 6) expands the row once; clicking any other
    ''' column moves focus to OK.
    ''' </summary>
    Private Sub dgvSearchAuth_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick
        Dim db As New DbExecute
        If dgvSearchAuth.CurrentRow Is Nothing Then Exit Sub
        SeeStatus = dgvSearchAuth.CurrentRow.Cells("ColSeeStatus").Value.ToString
        AuthStatus = dgvSearchAuth.CurrentRow.Cells("ColAuthStatus").Value.ToString
        Return_Auth_Data = dgvSearchAuth.CurrentRow.Cells("ColRealContent").Value.ToString
        Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
        Dim col As Integer = dgvSearchAuth.CurrentCell.ColumnIndex
        Select Case col
            Case 6 'รายการ
                If dgvSearchAuth.CurrentRow.Cells(6).Tag IsNot Nothing Then Exit Select
                Dim row As Integer = dgvSearchAuth.CurrentRow.Index
                ' Each related row is inserted directly below the clicked row, so later inserts
                ' push earlier ones down and the rows appear in reverse query order. See-also
                ' targets come from LIB_AUTHSEEALSO and are shown with their REFSYMBOL in front;
                ' these lookups always use the Thai type name.
                If dgvSearchAuth.CurrentRow.Cells("ColSeeAlsoStatus").Value.ToString = "1" Then
                    'ถ้าเป็นรายการที่มีการโยง

                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC as SEARCHRESULT, a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEESTATUS, a.SEEALSOSTATUS, c.REFID, c.REFSYMBOL"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b, (select AUTHID, REFID, REFSYMBOL from LIB_AUTHSEEALSO where AUTHID = :AuthID)  c"

                    strSQL &= " where a.TYPEID = b.TYPEID"

                    strSQL &= " and a.AUTHID = c.REFID"
                    dt = db.GetRows(strSQL, New SQLParam(":AuthID", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString, OracleDbType.Varchar2, 100))
                    Dim myPic1 As String = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr("AUTHSTATUS").ToString
                            Case "0"
                                myPic1 = "deleted"
                                ' Inserted rows have no number, no link text, no see id and no
                                ' see-also status, but they keep their see status, so the grey and
                                ' OK checks still apply to them.
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        " & dr("REFSYMBOL").ToString & "     " & dr("SEARCHRESULT").ToString, "", myPic1, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                myPic1 = "incompleted"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        " & dr("REFSYMBOL").ToString & "     " & dr("SEARCHRESULT").ToString, "", myPic1, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                myPic1 = "completed"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        " & dr("REFSYMBOL").ToString & "     " & dr("SEARCHRESULT").ToString, "", myPic1, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                myPic1 = "merged"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        " & dr("REFSYMBOL").ToString & "     " & dr("SEARCHRESULT").ToString, "", myPic1, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                        End Select
                    Next
                End If

                ' For see status "1", the record given by this row's SEEID is loaded and shown
                ' with "USE". These rows carry an empty see status, so OK accepts them.
                If dgvSearchAuth.CurrentRow.Cells("ColSeeStatus").Value.ToString = "1" Then
                    'ถ้าเป็นรายการเปลี่ยน

                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHVIEWCATALOG, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

                    strSQL &= " where a.AUTHID = :AuthID "

                    strSQL &= " and a.TYPEID = b.TYPEID"

                    strSQL &= " order by AUTHVIEWOPAC ASC"
                    dt = db.GetRows(strSQL, New SQLParam(":AuthID", dgvSearchAuth.CurrentRow.Cells("ColSeeID").Value.ToString, OracleDbType.Varchar2, 100))
                    Dim myPic As String = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr("AUTHSTATUS").ToString
                            Case "0"
                                myPic = "deleted"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        USE     " & dr("SEARCHRESULT").ToString, "", myPic, "", "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                myPic = "incompleted"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        USE     " & dr("SEARCHRESULT").ToString, "", myPic, "", "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                myPic = "completed"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        USE     " & dr("SEARCHRESULT").ToString, "", myPic, "", "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                myPic = "merged"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        USE     " & dr("SEARCHRESULT").ToString, "", myPic, "", "", "", dr("AUTHVIEWCATALOG").ToString)
                        End Select
                    Next
                End If
                ' For see status "2", the headings that VIEWSEE lists as not used for this record
                ' are shown with "UF".
                If dgvSearchAuth.CurrentRow.Cells("ColSeeStatus").Value.ToString = "2" Then
                    'ถ้าเป็นรายการไม่ใช้
                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC as SEARCHRESULT, a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
                    strSQL &= " where a.AUTHID in (select NOTUSEID from VIEWSEE where AUTHID = :AuthID)"
                    strSQL &= " and a.TYPEID = b.TYPEID"
                    strSQL &= " order by AUTHVIEWOPAC ASC"
                    dt = db.GetRows(strSQL, New SQLParam(":AuthID", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString, OracleDbType.Varchar2, 100))
                    Dim myPic As String = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr("AUTHSTATUS").ToString
                            Case "0"
                                myPic = "deleted"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        UF     " & dr("SEARCHRESULT").ToString, "", myPic, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                myPic = "incompleted"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        UF     " & dr("SEARCHRESULT").ToString, "", myPic, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                myPic = "completed"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        UF     " & dr("SEARCHRESULT").ToString, "", myPic, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                myPic = "merged"
                                dgvSearchAuth.Rows.Insert(row + 1, "", dr("TYPENAME").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        UF     " & dr("SEARCHRESULT").ToString, "", myPic, dr("SEESTATUS").ToString, "", "", dr("AUTHVIEWCATALOG").ToString)
                        End Select
                    Next
                End If
                ' Hides the link text once expanded. The expansion itself is keyed on the status
                ' cells, not on this text; the cell's Tag marks the row as already expanded.
                dgvSearchAuth.CurrentRow.Cells(6).Value = ""
                dgvSearchAuth.CurrentRow.Cells(6).Tag = "1"
            Case Else
                Return_Auth_Data = dgvSearchAuth.CurrentRow.Cells("ColRealContent").Value.ToString
                Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
                ' Moves focus to OK, so pressing Enter accepts the clicked row.
                btnOK.Select()
        End Select
    End Sub
    ''' <summary>
    ''' A row with see status "1" is refused with a warning that names it; any other row goes on to
    ''' the status check.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SeeStatus = "1" Then
            MessageBox.Show(Return_Auth_Data & " เป็นรายการที่ไม่ใช้ โปรดเลือกรายการที่ใช้แทน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Check_Auth_Status()
        End If
    End Sub
    ''' <summary>
    ''' Checks the status word taken from the grid. Deleted rows are refused, merged rows can be
    ''' swapped for the record they were merged into, and anything else closes the dialog with OK so
    ''' the caller can read ReturnAuth and ReturnAuthID.
    ''' </summary>
    Private Sub Check_Auth_Status()
        Select Case AuthStatus
            Case "deleted"
                MessageBox.Show("ไม่สามารถเลือกระเบียนที่ถูกลบให้เป็นรายการในระเบียนบรรณานุกรมได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case "merged"
                Select Case MessageBox.Show("ไม่สามารถเลือกรายการที่ถูกผนวกให้เป็นรายการในระเบียนบรรณานุกรม คุณต้องการการแสดงผลรายการที่ถูกต้องหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        Dim db As New DbExecute
                        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
                        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

                        strSQL &= " where "

                        ' LIB_AUTHMERGEHISTORY maps the merged id to the surviving authid. This is
                        ' a scalar subquery, so Oracle raises an error if more than one history
                        ' row matches.
                        strSQL &= " authid = (select authid from LIB_AUTHMERGEHISTORY where MERGEID = :MergeID) "

                        strSQL &= " and a.TYPEID = b.TYPEID"

                        strSQL &= " order by substr(AUTHVIEWCATALOG,100) ASC"
                        dt = db.GetRows(strSQL, New SQLParam(":MergeID", Return_Auth_ID, OracleDbType.Varchar2, 100))
                        ' The grid is rebuilt with the surviving record, and its first row becomes
                        ' the new default, but the dialog stays open for another OK. If no record
                        ' is found, Bind_Result's create prompt appears with the current search
                        ' text.
                        Bind_Result(dt)
                    Case Windows.Forms.DialogResult.Cancel
                        Exit Sub
                End Select
            Case Else
                ' Setting DialogResult on a form shown with ShowDialog hides the form and returns
                ' that result to the caller.
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub
    ''' <summary>
    ''' Closes without setting DialogResult to OK, so the caller sees the dialog as cancelled.
    ''' </summary>
    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the double-clicked row's heading and id and runs the same checks as OK. SeeStatus and
    ''' AuthStatus are not read here, so they keep the values set by the last click or bind.
    ''' </summary>
    Private Sub dgvSearchAuth_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        Return_Auth_Data = dgvSearchAuth.CurrentRow.Cells("ColRealContent").Value.ToString
        Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
        If SeeStatus = "1" Then
            MessageBox.Show(Return_Auth_Data & " เป็นรายการที่ไม่ใช้ โปรดเลือกรายการที่ใช้แทน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Check_Auth_Status()
        End If
    End Sub
End Class
