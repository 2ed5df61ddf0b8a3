' Builds library authority records from subfield-coded text and stores them in LIB_AUTHMAIN, with
' their accessory, subdivision-control and history rows. Generate_Authority is the main path. It
' splits the content on the configured subfield code and builds the display, catalog and index
' views. For type "2" records, Get_Subdivision finds or creates a record for each v/x/y/z
' subdivision. It then inserts the main row and optionally calls Generate_Accessory. Every method
' writes its SQL into the shared strSQL field before running it, and the check methods also leave
' their rows in dt. The other methods check for duplicates, build search SQL, delete records and
' normalise subfield formatting.
Imports System.Data.OleDb
Public Class FcGenerateAuthRec
    ''' <summary>
    ''' Shared SQL buffer. Each method overwrites it, so the text left here is from the last call on
    ''' this instance.
    ''' </summary>
    Dim strSQL As String
    Dim dt As DataTable
    ''' <summary>
    ''' Read from configuration when the instance is created. Split calls use CChar, so only its
    ''' first character acts as the separator.
    ''' </summary>
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim OrgCode As String = BelsaVik.Library.LibConfig.OrgCode

    Dim FCP As New FcProcess
    Dim FCCV As New fcConvertView

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Brien becomes
    ''' O''Brien; Nothing gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

#Region "OraDB GenMainID"
    ''' <summary>
    ''' Takes the highest existing id, or 'a00000000' when the table is empty, and adds one to its
    ''' numeric part, e.g. a00000041 gives a00000042. Ids stay nine characters long until the
    ''' counter passes eight digits, which Insert_Subdivision_Control relies on.
    ''' </summary>
    Function GenMainID() As String
        strSQL = "SELECT nvl(max(authid),'a00000000') FROM LIB_AUTHMAIN"
        Dim s As String
        Dim nn As New BelsaVik.Database.DbExecute
        s = nn.GetResult(strSQL)
        s = "a" & Format(CInt(s.Substring(1).ToString) + 1, "00000000")
        GenMainID = s
    End Function
#End Region

#Region "OraDB GetAuthLang"
    ''' <summary>
    ''' Returns the AUTHLANG value stored for the given authority id, using the result of a
    ''' single-value query.
    ''' </summary>
    Function GetAuthLang(ByVal auth_id As String) As String
        strSQL = "SELECT AUTHLANG FROM LIB_AUTHMAIN WHERE AUTHID = '" & SqlText(auth_id) & "'"
        Dim nn As New BelsaVik.Database.DbExecute
        Dim auth_lang As String
        auth_lang = nn.GetResult(strSQL)
        GetAuthLang = auth_lang
    End Function
#End Region

#Region "2. Main Process"
    Function Generate_Authority(ByVal auth_type As String, _
                                ByVal auth_tag As String, _
                                ByVal indc1 As String, _
                                ByVal indc2 As String, _
                                ByVal auth_content As String, _
                                ByVal see_status As String, _
                                ByVal leader As String, _
                                ByVal _008 As String, _
                                ByVal gen_accessory As Boolean, _
                                ByVal auth_status As String) As String

        Dim authority_id As String = ""
        ' Forces the first tag digit to 1, e.g. "650" becomes "150", so the stored tag is always a
        ' heading tag of the same family.
        auth_tag = "1" & auth_tag.Substring(1).ToString
        ' Collects the index string after each subdivision. Each row holds the whole prefix built
        ' so far, so the last row carries every subdivision.
        Dim dtb As New DataTable("List_Subdv")
        dtb.Columns.Add("INDEXID", GetType(String))
        Dim Right1Char As String = ""
        Dim View As String = ""
        Dim ViewCatalog As String = ""
        Dim View_Index As String = ""
        Dim base_content As String() = New String() {}
        ' Element 0 is the text before the first subfield code, and the loop skips it.
        base_content = auth_content.Split(CChar(Me.SubfieldCode))
        Dim subdivd As String = ""

        For i As Integer = 1 To base_content.Length - 1
            ' Each element starts with its one-letter subfield code, so an empty element, such as
            ' two adjacent separators, throws here.
            Right1Char = base_content(i).Substring(0, 1)
            base_content(i) = base_content(i).Replace(Chr(30), "")
            Select Case Right1Char
                Case "a"
                    View = View & " -- " & Trim(base_content(i).Substring(1).ToString)
                    ViewCatalog = ViewCatalog & Me.SubfieldCode & Trim(base_content(i).ToString)
                    View_Index = View_Index & Me.SubfieldCode & Trim(base_content(i).ToString)
                ' Subdivisions are mapped to tags v=185, x=180, y=182, z=181, and Get_Subdivision
                ' looks records up under that tag.
                Case "v", "x", "y", "z"
                    subdivd = Me.SubfieldCode & base_content(i).ToString
                    Dim sdvd_tag As String = ""
                    Select Case base_content(i).Substring(0, 1)
                        Case "v"
                            sdvd_tag = "185"
                        Case "x"
                            sdvd_tag = "180"
                        Case "y"
                            sdvd_tag = "182"
                        Case "z"
                            sdvd_tag = "181"
                    End Select

                    ' For type "2" the index embeds the subdivision record's id, e.g.
                    ' x(a00000042). Other types embed the subdivision text itself in the
                    ' parentheses.
                    If auth_type = "2" Then
                        Dim subdv_id As String = Me.Get_Subdivision(subdivd, sdvd_tag)

                        View = View & " -- " & Trim(base_content(i).Substring(1).ToString)
                        ViewCatalog = ViewCatalog & Me.SubfieldCode & Trim(base_content(i).ToString)
                        View_Index = View_Index & Me.SubfieldCode & Right1Char & "(" & subdv_id & ")"

                        dtb.Rows.Add(View_Index)
                    Else
                        View = View & " -- " & Trim(base_content(i).Substring(1).ToString)
                        ViewCatalog = ViewCatalog & Me.SubfieldCode & Trim(base_content(i).ToString)
                        View_Index = View_Index & Me.SubfieldCode & Right1Char & "(" & base_content(i).Substring(1).ToString & ")"
                        dtb.Rows.Add(View_Index)
                    End If

                ' Other subfields reach only the catalog view and are left out of the display and
                ' index views.
                Case Else
                    ViewCatalog = ViewCatalog & Me.SubfieldCode & Trim(base_content(i).ToString)
            End Select
        Next i
        
        ' Removes the leading " -- ". This throws when no a, v, x, y or z subfield was found,
        ' because View is still empty.
        View = View.Substring(4).ToString
        ' The stored OPAC view comes from fcConvertView's heading conversion of the catalog
        ' string, not from the text assembled above.
        View = FCCV.ConvertToAuthHeading(ViewCatalog, auth_type, auth_tag)
        If leader = "" Then leader = "#####nz##a22#####o##4500"
        Dim Lang_id As String
        Dim Type_id As String
        Dim Status_id As String
        Lang_id = "eng"
        Type_id = "0"
        Status_id = "0"

        ' Chooses the language from the heading's first character: ASCII letters or digits give
        ' eng, character codes 161–206 or 224–228 give tha, and anything else gives oth; e.g.
        ' "History" starts with code 72, giving eng.
        Dim stardLang As String = View.Substring(0, 1)
        Select Case Asc(stardLang)
            Case 97 To 122, 65 To 90, 48 To 57
                Lang_id = "eng"
            Case 161 To 206, 224 To 228
                Lang_id = "tha"
            Case Else
                Lang_id = "oth"
        End Select

        ' The id is taken before the history entry is opened, because HoldAuthHistory needs it.
        ' The transaction id it returns is closed by UpdateAuthHistory only after every insert
        ' below.
        authority_id = Me.GenMainID
        Dim Transaction_id As String = FCP.HoldAuthHistory(authority_id, BelsaVik.Member.Users.UserID, "3")

        ' SEEID receives Status_id ("0") and TYPEID receives auth_type, so the column order and
        ' the value order must stay aligned.
        strSQL = "insert into LIB_AUTHMAIN(AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHLANG, SEESTATUS, SEEID, TYPEID, LEADER, AUTHTAG, AUTHSTATUS, AUTHINDC1, AUTHINDC2)"
        strSQL &= " values ('" & SqlText(authority_id) & "', "
        strSQL &= " '" & View.Replace("'", "''").ToString & "', "
        strSQL &= " '" & ViewCatalog.Replace("'", "''").ToString & "', "
        strSQL &= " '" & View_Index.Replace("'", "''").ToString & "', "
        strSQL &= " '" & Lang_id & "', "
        strSQL &= " '" & SqlText(see_status) & "', "
        strSQL &= " '" & Status_id & "', "
        strSQL &= " '" & SqlText(auth_type) & "', "
        strSQL &= " '" & SqlText(leader) & "', "
        strSQL &= " '" & SqlText(auth_tag) & "', "
        strSQL &= " '" & SqlText(auth_status) & "', '" & SqlText(indc1) & "', '" & SqlText(indc2) & "')"
        Dim nn As New BelsaVik.Database.DbExecute
        nn.Execute(strSQL)


        ' The stored index rows are replayed in order. Each Insert_Subdivision_Control call first
        ' deletes this authority's control rows, so the rows left afterwards match the last,
        ' complete index string.
        If auth_type = "2" Then
            For Each r As DataRow In dtb.Rows
                Insert_Subdivision_Control(r.Item("INDEXID").ToString, authority_id)
            Next
        End If

        If gen_accessory = True Then
            Generate_Accessory(authority_id, auth_type, auth_tag, ViewCatalog)
        End If

        FCP.UpdateAuthHistory(Transaction_id, "")
        Generate_Authority = authority_id

    End Function
#End Region

    ''' <summary>
    ''' Writes four accessory lines numbered 1–4: tag 001 holds the authority id, 003 the
    ''' organisation code, 005 a timestamp and 008 fixed data. Each value ends with Chr(30).
    ''' </summary>
    Sub Generate_Accessory(ByVal authority_id As String, ByVal auth_type As String, ByVal auth_tag As String, ByVal view_catalog As String)
        ' Default 008 value: a six-digit yyMMdd date followed by fixed filler.
        Dim _008Data As String = Format(Now, "yyMMdd") & "|||a||||||||##########||#|||####||"
        Dim sdvdlvl As String = "|"

        ' Type "4" records, which Get_Subdivision creates, drop the date and carry a one-letter
        ' level taken from the tag. For example, tag 181 gives
        ' "|||d|||||||d##########||#|||####||", and an unlisted tag keeps "|".
        Select Case auth_type
            Case "4"
                Select Case auth_tag
                    Case "180"
                        sdvdlvl = "a"
                    Case "181"
                        sdvdlvl = "d"
                    Case "182"
                        sdvdlvl = "c"
                    Case "185"
                        sdvdlvl = "b"
                End Select
                _008Data = "|||d|||||||" & sdvdlvl & "##########||#|||####||"
        End Select

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('001', '', '', '" & SqlText(authority_id) & Chr(30) & "', '1', '" & SqlText(authority_id) & "')"
        Dim nn As New BelsaVik.Database.DbExecute
        nn.Execute(strSQL)

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('003', '', '', '" & SqlText(OrgCode) & Chr(30) & "', '2', '" & SqlText(authority_id) & "')"
        Dim nn2 As New BelsaVik.Database.DbExecute
        nn2.Execute(strSQL)

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('005', '', '', '" & Format(Now, "yyyyMMddHHmmss.f") & Chr(30) & "', '3', '" & SqlText(authority_id) & "')"
        Dim nn3 As New BelsaVik.Database.DbExecute
        nn3.Execute(strSQL)

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('008', '', '', '" & _008Data & Chr(30) & "', '4', '" & SqlText(authority_id) & "')"
        Dim nn4 As New BelsaVik.Database.DbExecute
        nn4.Execute(strSQL)
    End Sub

    ''' <summary>
    ''' view_catalog here is the subfield code plus code letter plus text, e.g. the separator
    ''' followed by "xHistory". Returns the id of an existing record with that tag, or creates a new
    ''' one.
    ''' </summary>
    Function Get_Subdivision(ByVal view_catalog As String, ByVal auth_tag As String) As String
        Dim result As String = ""
        Dim auth_type As String = "0"
        Dim status As String = "4"
        Dim Result2 As String = ""
        strSQL = "select authid "
        strSQL &= " from lib_authmain"
        ' The match ignores case, spaces and Chr(30). When several records match, the lowest authid is
        ' reused.
        strSQL &= " where authtag = '" & SqlText(auth_tag) & "' and lower(replace(replace(authviewcatalog,chr(30),''),' ','')) ='" & view_catalog.ToLower.Replace(Chr(30), "").Replace("'", "''").Replace(" ", "").ToString & "'"
        strSQL &= " order by authid asc"
        Dim nn As New BelsaVik.Database.DbExecute
        dt = nn.GetRows(strSQL)
        ' The match compares in lower case with spaces and Chr(30) removed on both sides, so "x
        ' History" and "xhistory" find the same record.
        If dt.Rows.Count > 0 Then
            result = dt.Rows(0)("authid").ToString
        Else
            Dim data008 As String = "#####nz##a22#####o##4500"
            Dim lang As String = "eng"
            Dim cancel_status As String = "0"
            Dim lock_status As String = "0"

            ' Index 2 is the first text character after the one-character separator and the code
            ' letter. The same language ranges as in Generate_Authority apply.
            Dim stardLang As String = view_catalog.Substring(2, 1)
            Select Case Asc(stardLang)
                Case 97 To 122, 65 To 90, 48 To 57
                    lang = "eng"
                Case 161 To 206, 224 To 228
                    lang = "tha"
                Case Else
                    lang = "oth"
            End Select
            Result2 = Me.GenMainID
            Dim Transaction_id As String = FCP.HoldAuthHistory(Result2, BelsaVik.Member.Users.UserID, "15")
            ' The new record gets SEESTATUS "0", SEEID "0", TYPEID "4" and AUTHSTATUS "2". Its
            ' OPAC view is the text without the separator and code letter, and its catalog and
            ' index views keep the full subfield string.
            strSQL = "insert into LIB_AUTHMAIN(AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHLANG, SEESTATUS, SEEID, TYPEID, LEADER, AUTHTAG, AUTHSTATUS)"
            strSQL &= " values ('" & Result2 & "', "
            strSQL &= " '" & view_catalog.Substring(2).ToString.Replace("'", "''") & "', "
            strSQL &= " '" & view_catalog.Replace("'", "''") & "', "
            strSQL &= " '" & view_catalog.Replace("'", "''") & "', "
            strSQL &= " '" & lang & "', "
            strSQL &= " '" & auth_type & "', "
            strSQL &= " '" & lock_status & "', "
            strSQL &= " '" & status & "', "
            strSQL &= " '" & data008 & "', "
            strSQL &= " '" & SqlText(auth_tag) & "',"
            strSQL &= "'2') "
            Dim nn2 As New BelsaVik.Database.DbExecute
            nn2.Execute(strSQL)
            ' Passing status "4" as the type makes Generate_Accessory use its subdivision-level
            ' 008 form for this record.
            Me.Generate_Accessory(Result2, status, auth_tag, view_catalog)
            FCP.UpdateAuthHistory(Transaction_id, "")
            result = Result2
        End If
        Get_Subdivision = result
    End Function

    ''' <summary>
    ''' Rebuilds an index string from a catalog string in the same form as the type "2" path of
    ''' Generate_Authority. Each v/x/y/z subdivision becomes code(id) through Get_Subdivision, which
    ''' may create records. Unlike Generate_Authority, it also copies other subfields through
    ''' unchanged.
    ''' </summary>
    Function Get_View_Index(ByVal view_catalog As String) As String
        Dim result As String = ""
        Dim base_content As String() = New String() {}
        base_content = view_catalog.Split(CChar(Me.SubfieldCode))
        Dim subdivd As String = ""
        Dim code As String = ""

        For i As Integer = 1 To base_content.Length - 1
            code = base_content(i).Substring(0, 1).ToString
            base_content(i) = base_content(i).Replace(Chr(30), "")
            Select Case code
                Case "a"
                    result &= Me.SubfieldCode & base_content(i).ToString
                Case "v"
                    subdivd = "185"
                    Dim view_index As String = Me.Get_Subdivision(Me.SubfieldCode & base_content(i).ToString, subdivd)
                    result &= Me.SubfieldCode & code & "(" & view_index & ")"
                Case "x"
                    subdivd = "180"
                    Dim view_index As String = Me.Get_Subdivision(Me.SubfieldCode & base_content(i).ToString, subdivd)
                    result &= Me.SubfieldCode & code & "(" & view_index & ")"
                Case "y"
                    subdivd = "182"
                    Dim view_index As String = Me.Get_Subdivision(Me.SubfieldCode & base_content(i).ToString, subdivd)
                    result &= Me.SubfieldCode & code & "(" & view_index & ")"
                Case "z"
                    subdivd = "181"
                    Dim view_index As String = Me.Get_Subdivision(Me.SubfieldCode & base_content(i).ToString, subdivd)
                    result &= Me.SubfieldCode & code & "(" & view_index & ")"
                Case Else
                    result &= Me.SubfieldCode & base_content(i).ToString
            End Select
        Next
        Get_View_Index = result
    End Function

    ''' <summary>
    ''' Replaces this authority's subdivision links: its old rows are deleted first, then one row is
    ''' inserted per v/x/y/z element of the index string.
    ''' </summary>
    Sub Insert_Subdivision_Control(ByVal view_index As String, ByVal authority_id As String)
        strSQL = "delete from LIB_AUTHSUBDIVISIONCONTROL"
        strSQL &= " where authid = '" & SqlText(authority_id) & "'"
        Dim nn2 As New BelsaVik.Database.DbExecute
        nn2.Execute(strSQL)
        Dim base_content As String() = New String() {}
        base_content = view_index.Split(CChar(Me.SubfieldCode))
        Dim subdivd As String = ""
        Dim code As String = ""
        For i As Integer = 1 To base_content.Length - 1
            code = base_content(i).Substring(0, 1).ToString
            ' Skips every element whose code is not v, x, y or z.
            If code <> "v" Then If code <> "x" Then If code <> "y" Then If code <> "z" Then Continue For
            ' Takes the nine characters after the code and "(", e.g. "x(a00000042)" gives
            ' a00000042. This assumes ids in GenMainID's nine-character form.
            subdivd = base_content(i).Substring(2, 9).ToString
            strSQL = "insert into LIB_AUTHSUBDIVISIONCONTROL(subdivisionid, authid)"
            strSQL &= " values('" & SqlText(subdivd) & "', '" & SqlText(authority_id) & "')"
            Dim nn As New BelsaVik.Database.DbExecute
            nn.Execute(strSQL)
        Next
    End Sub

    ''' <summary>
    ''' Removes the authority's accessory, main and see-also rows, matching each table on the given
    ''' id.
    ''' </summary>
    Sub Delete_Authority(ByVal auth_id As String)
        strSQL = "delete from lib_authaccessory"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        Dim nn As New BelsaVik.Database.DbExecute
        nn.Execute(strSQL)
        strSQL = "delete from lib_authmain"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        Dim nn2 As New BelsaVik.Database.DbExecute
        nn2.Execute(strSQL)
        strSQL = "delete from lib_authseealso"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        Dim nn3 As New BelsaVik.Database.DbExecute
        nn3.Execute(strSQL)
    End Sub

#Region "OraDB Check_Repeatable"
    ''' <summary>
    ''' Returns True when another record (a different authid) with the same type and tag has a
    ''' matching catalog view. The stored view is lowercased with spaces removed, but the argument
    ''' is only lowercased, so it matches only when passed without spaces.
    ''' </summary>
    Function Check_Repeatable(ByVal auth_type As String, ByVal auth_tag As String, ByVal view_catalog As String, ByVal auth_id As String) As Boolean
        Dim bln As Boolean = False
        strSQL = "select authid from LIB_AUTHMAIN"
        strSQL &= " where typeid = '" & SqlText(auth_type) & "'"
        strSQL &= " and authtag = '" & SqlText(auth_tag) & "'"
        strSQL &= " and authid <> '" & SqlText(auth_id) & "'"
        strSQL &= " and lower(replace(authviewcatalog,' ','')) ='" & SqlText(view_catalog.ToLower) & "'"

        Dim nn As New BelsaVik.Database.DbExecute
        dt = nn.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            bln = False
        Else
            bln = True
        End If
        Check_Repeatable = bln
    End Function
#End Region


#Region "OraDB Check_Similarity"
    ''' <summary>
    ''' Same test as Check_Repeatable, but it compares the OPAC view instead of the catalog view.
    ''' </summary>
    Function Check_Similarity(ByVal auth_type As String, ByVal auth_tag As String, ByVal view_opac As String, ByVal auth_id As String) As Boolean
        Dim bln As Boolean = False
        strSQL = "select authid from LIB_AUTHMAIN"
        strSQL &= " where typeid = '" & SqlText(auth_type) & "'"
        strSQL &= " and authtag = '" & SqlText(auth_tag) & "'"
        strSQL &= " and authid <> '" & SqlText(auth_id) & "'"
        strSQL &= " and lower(replace(authviewopac,' ','')) = '" & SqlText(view_opac.ToLower) & "'"

        Dim nn As New BelsaVik.Database.DbExecute
        dt = nn.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            bln = False
        Else
            bln = True
        End If
        Check_Similarity = bln

    End Function
#End Region


#Region "OraDB Gen_Search_SQL_Exactly"
    ''' <summary>
    ''' Only builds and returns the query text, and does not run it. Type "0" searches every type
    ''' and ignores the tag. Tag "0" searches every tag within the given type. The keyword and
    ''' stored catalog view are both compared lowercased without spaces.
    ''' </summary>
    Function Gen_Search_SQL_Exactly(ByVal keyword As String, ByVal auth_type As String, ByVal auth_tag As String) As String

        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID, a.AUTHINDC1, a.AUTHINDC2"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL &= " where "

        Select Case auth_type
            Case "0"
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower.Replace(" ", "")) & "'"
            Case Else
                strSQL &= " a.TYPEID = '" & SqlText(auth_type) & "'"

                Select Case auth_tag
                    Case "0"
                        strSQL &= " and" & _
                        " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower.Replace(" ", "")) & "'"
                    Case Else
                        strSQL &= " and" & _
                        " AUTHTAG = '" & SqlText(auth_tag) & "'" & _
                        " and" & _
                        " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower.Replace(" ", "")) & "'"
                End Select

        End Select

        ' The join to LIB_AUTHTYPE is appended after every branch, so each branch must leave a
        ' complete condition for the "and" to follow.
        strSQL &= " and a.TYPEID = b.TYPEID"
        strSQL &= " order by substr(AUTHVIEWCATALOG,1,100) ASC"
        Gen_Search_SQL_Exactly = strSQL
    End Function
#End Region


    ''' <summary>
    ''' Normalises typed subfield markers: |, \, $ and ^ all become the configured subfield code. In
    ''' each subfield the letter after the code is upper-cased, and a trailing period on the last
    ''' subfield is dropped. For example, "|ahistory." becomes the subfield code followed by
    ''' "aHistory". Text before the first marker is discarded.
    ''' </summary>
    Function Check_Format(ByVal check_auth_content As String) As String
        Dim result As String = ""
        Dim check_array() As String = New String() {}

        check_auth_content = check_auth_content _
                                .Replace("|", Me.SubfieldCode).ToString _
                                .Replace("\", Me.SubfieldCode).ToString _
                                .Replace("$", Me.SubfieldCode).ToString _
                                .Replace("^", Me.SubfieldCode).ToString

        check_array = check_auth_content.Split(CChar(Me.SubfieldCode))

        For i As Integer = 1 To check_array.Length - 1
            ' Each subfield needs at least two characters, otherwise Substring throws.
            Dim code_name As String = check_array(i).Substring(1, 1).ToUpper.ToString
            Dim code_data As String = check_array(i).Substring(2).ToString
            If i = check_array.Length - 1 Then
                If check_array(i).Substring(check_array(i).Length - 1, 1).ToString = "." Then
                    result &= Me.SubfieldCode & check_array(i).Substring(0, 1).ToString & code_name & code_data.Substring(0, code_data.Length - 1).ToString
                Else
                    result &= Me.SubfieldCode & check_array(i).Substring(0, 1).ToString & code_name & code_data
                End If
            Else
                result &= Me.SubfieldCode & check_array(i).Substring(0, 1).ToString & code_name & code_data
            End If
        Next

        result = Trim(result)

        Check_Format = result
    End Function

End Class
