''' <summary>
''' Builds authority records (personal, corporate, meeting, title, subject and subdivision headings)
''' from a subfield-delimited heading string, and offers lookup, duplicate-check, delete and search
''' helpers over the same tables. Generate_Authority drives the main path. It splits the content on
''' SubfieldCode and resolves each v/x/y/z subdivision to its own authority id through
''' Get_Subdivision, which reuses a matching LIB_AUTHMAIN row or inserts one. It then derives the
''' catalog form with ConvertToAuthCatalog and feeds that form to ConvertToAuthHeading, maps
''' indicators with ConvertIndcBibToIndcAuth, and inserts the main row. Subdivision links, optional
''' control fields from Generate_Accessory and a history entry follow, all keyed by the id from
''' GenMainID. SQL is assembled as text in the shared strSQL field with values quoted by SqlText,
''' and query results land in the shared dt field.
''' </summary>
Public Class FcGenerateAuthRec
    '*************************************************************** 
    ' Class FcGenerateAuthRec
    ' Purpose: - 'For generate authority record of Library Name Authority File
    ' including: , Personal name, Corporation name, Geographic Name, Uniform title, Subject heading, Subdivision
    '***************************************************************
    Private strSQL As String
    ''' <summary>
    ''' Scratch table for the latest query result. Together with strSQL above, it is state shared by
    ''' the methods on one instance: Get_Subdivision, Check_Repeatable and Check_Similarity each
    ''' overwrite it. Every method that builds a statement runs it before calling another method of
    ''' the class, because such a call replaces strSQL. Get_Subdivision, for example, rebuilds its
    ''' insert only after GenMainID has returned.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Delimiter that starts each subfield in every content string handled here, captured when the
    ''' instance is constructed. Each loop in the class starts at index 1, so whatever precedes the
    ''' first delimiter is ignored. The offset arithmetic in Get_Subdivision and
    ''' Insert_Subdivision_Control counts this delimiter as one character.
    ''' </summary>
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' Organisation code that Generate_Accessory writes as the 003 control field; like
    ''' SubfieldCode, it is read once when the instance is created.
    ''' </summary>
    Private OrgCode As String = BelsaVik.Library.LibConfig.OrgCode

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each apostrophe, so O'Neil
    ''' becomes O''Neil. Nothing becomes an empty string, so the concatenating callers never meet a
    ''' null.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the next authority id by reading the current maximum and adding one. Ids have a
    ''' fixed form, 'a' plus eight zero-padded digits, so the string MAX in the database orders them
    ''' the same way their numbers do. The id isn't reserved by this call. It becomes taken only
    ''' when a caller inserts a row with it, so a caller must insert before asking for another id.
    ''' </summary>
    Public Function GenMainID() As String
        '*************************************************************** 
        ' Function: GenMainID
        ' Purpose: 'for gen authority id in the stable (lib_authmain)
        '***************************************************************
        Dim db As New BelsaVik.Database.DbExecute
        ' On an empty table nvl supplies a00000000, so the first id produced is a00000001.
        strSQL = "SELECT nvl(max(authid),'a00000000') FROM LIB_AUTHMAIN"
        Dim max_id As String = db.GetResult(strSQL)
        ' Drops the leading 'a', converts the digits, adds one and pads back to eight digits:
        ' a00000041 gives 41, then 42, then a00000042. Past 99999999 the format prints nine
        ' digits, and the id is then ten characters long instead of the nine that
        ' Insert_Subdivision_Control reads.
        max_id = "a" & Format(CInt(max_id.Substring(1).ToString()) + 1, "00000000")
        Return max_id
    End Function

    ''' <summary>
    ''' Creates one complete authority record from a heading string and returns its new id.
    ''' auth_content is a run of subfields, each made of SubfieldCode, a one-letter code and its
    ''' text, possibly ending in Chr(30). The steps run in a fixed order. Subdivisions are resolved
    ''' first, which may insert their own records. Display forms and indicators are derived next,
    ''' then the id is generated and the main row inserted. Subdivision links, optional control
    ''' fields and the history entry follow, all keyed by that id.
    ''' </summary>
    Public Function Generate_Authority(ByVal auth_type As String, ByVal auth_tag As String, ByVal bib_indc1 As String, ByVal bib_indc2 As String, ByVal auth_content As String, ByVal see_status As String, ByVal leader As String, ByVal _008 As String, ByVal gen_accessory As Boolean, ByVal bib_tag As String) As String
        '*************************************************************** 
        ' Function: Generate_Authority
        ' Purpose: 'for generate authority record in the all tables 
        '***************************************************************
        Dim db As New BelsaVik.Database.DbExecute

        Dim auth_maxid As String = ""
        ' Forces the tag into its 1XX form by replacing the first digit, so 650 becomes 150 and
        ' 410 becomes 110. The converters below and the stored AUTHTAG all see this form, so the
        ' 4XX and 5XX branches of the converters aren't reached from this method.
        auth_tag = "1" & auth_tag.Substring(1).ToString()

        ' Receives one row per v, x, y or z subfield. Each row holds the index string as built up
        ' to that subfield, and each row is later handed to Insert_Subdivision_Control.
        Dim dt_subdv As New DataTable("List_Subdv")
        dt_subdv.Columns.Add("INDEXID", GetType(String))

        Dim content_temp As String = ""
        Dim subdivisionterm As String = ""
        Dim accessory_content As String = ""
        Dim index_content As String = ""

        Dim content_array() As String = {}

        ' Every element after the first must hold at least its code letter. Substring(0, 1) throws
        ' on an empty element, such as the one between two adjacent delimiters or after a trailing
        ' delimiter.
        content_array = auth_content.Split(SubfieldCode)

        For i As Integer = 1 To content_array.Length - 1 Step 1
            content_temp = content_array(i).Substring(0, 1)
            ' The code letter is read before the Chr(30) terminator is stripped, and every string
            ' built below uses the stripped value, so the terminator never reaches the stored
            ' views.
            content_array(i) = content_array(i).Replace(Chr(30), "")

            ' Three strings are built in parallel. subdivisionterm joins the a, v, x, y and z
            ' values with ' -- ' and is used only for the language test below. accessory_content
            ' keeps every subfield, trimmed. index_content keeps $a text but replaces each
            ' subdivision by its code and the id of its own authority record. Subfields with other
            ' codes appear only in accessory_content.
            Select Case content_temp
                Case "a"
                    ' A second $a is joined with ' -- ' exactly like a subdivision, so only the
                    ' first value of the joined string matters for the language code.
                    subdivisionterm = subdivisionterm & " -- " & Trim(content_array(i).Substring(1).ToString())
                    accessory_content &= SubfieldCode & Trim(content_array(i).ToString())
                    index_content &= SubfieldCode & Trim(content_array(i).ToString())
                Case "v", "x", "y", "z"
                    ' convert content into index data
                    Dim index_temp1 As String
                    index_temp1 = SubfieldCode & content_array(i).ToString()
                    Dim index_temp2 As String = ""

                    ' Each subdivision code gets its own tag for its authority record: v uses 185,
                    ' x 180, y 182 and z 181. Get_View_Index uses the same pairs, and
                    ' Generate_Accessory keys its 008 code on these tags.
                    Select Case content_array(i).Substring(0, 1)
                        Case "v"
                            index_temp2 = "185"
                        Case "x"
                            index_temp2 = "180"
                        Case "y"
                            index_temp2 = "182"
                        Case "z"
                            index_temp2 = "181"
                    End Select

                    ' Get_Subdivision returns the id of an existing record whose catalog view
                    ' matches this subfield under the same tag, or inserts a new one and returns
                    ' its id. This loop may therefore write to the database before the main record
                    ' exists. With SubfieldCode shown as $, the subfield xHistory is looked up as
                    ' $xHistory under tag 180.
                    Dim s_id As String = Get_Subdivision(index_temp1, index_temp2)

                    subdivisionterm = subdivisionterm & " -- " & Trim(content_array(i).Substring(1).ToString())
                    accessory_content &= SubfieldCode & Trim(content_array(i).ToString())
                    ' The subdivision text is replaced by a reference, so $aThailand$xHistory
                    ' becomes $aThailand$x(a00000042) when History under tag 180 has id a00000042.
                    ' The nine-character id sits after the opening parenthesis, which is where
                    ' Insert_Subdivision_Control reads it.
                    index_content &= SubfieldCode & content_temp & "(" & s_id & ")"
                    ' The row receives the whole index string built so far, not just this
                    ' subdivision. With two subdivisions, the second row therefore also contains
                    ' the first subdivision's reference.
                    dt_subdv.Rows.Add(index_content)

                ' Subfields such as b or w go only to the control-field content. They never reach
                ' the index string or the subdivision links, and they don't affect the language
                ' test.
                Case Else
                    accessory_content &= SubfieldCode & Trim(content_array(i).ToString())
            End Select
        Next

        'Remove -- at first of subdivisionterm
        subdivisionterm = subdivisionterm.Substring(4).ToString()

        '--------------------------------------------------------------------
        ' Gen leader, type of subject heading, thesurus
        If leader = "" Then leader = "#####nz##a22#####o##4500"

        ' language code
        Dim lang_code As String = "eng"

        '--------------------------------------------------------------------
        ' Generate record into table 'LIB_AUTHMAIN'
        Dim auth_indc1 As String = "0"
        ' This '0' is what the insert below writes into SEEID.
        Dim auth_indc2 As String = "0"
        ' The first character of the joined a/v/x/y/z text decides the language code. With no such
        ' subfield, subdivisionterm is empty and the Substring(4) above already throws. If the
        ' first of those values is blank, this Substring throws instead. So at least one a, v, x,
        ' y or z subfield with text is required.
        Dim leader_temp As String = subdivisionterm.Substring(0, 1) ' lang of subdivision

        ' Asc returns the character's code in the ANSI code page in effect, and the numeric range
        ' for tha is matched against that code. Any character outside ASCII letters, digits and
        ' that range gives oth. A heading starting with W or with 1 gives eng.
        Select Case Asc(leader_temp)
            Case _
                Asc("a") To Asc("z"), _
                Asc("A") To Asc("Z"), Asc("0") To Asc("9")
                lang_code = "eng"
            Case 161 To 206, 224 To 228 ' Thai consonants and leading vowels
                lang_code = "tha"
            Case Else
                lang_code = "oth"
        End Select

        ' Both start as a single space and are overwritten below with values from the indicator
        ' conversion.
        Dim code_008 As String = " "
        Dim code_053 As String = " "
        ' The catalog form comes from the raw content. The heading form is then derived from that
        ' catalog form, not from the raw content, so it sees the punctuation the first converter
        ' added. For type 1, tag 100, with SubfieldCode shown as $: $aSmith, John$d1900- becomes
        ' $aSmith, John,$d1900- and then Smith, John, 1900-.
        Dim view_opac As String = ConvertToAuthCatalog(auth_content, auth_type, auth_tag)
        Dim view_index As String = ConvertToAuthHeading(view_opac, auth_type, auth_tag)
        Dim view_catalog As String = index_content
        ' The returned array is ordered 053 code, 008 code, first indicator, second indicator. The
        ' assignments below therefore leave the converted first and second authority indicators in
        ' code_008 and code_053, which the insert writes to AUTHINDC1 and AUTHINDC2. Meanwhile
        ' bib_indc1 and bib_indc2 receive the 053 and 008 codes.
        Dim arr_indc() As String = ConvertIndcBibToIndcAuth(auth_type, bib_tag, bib_indc1, bib_indc2, lang_code)
        bib_indc1 = arr_indc(0).ToString()
        bib_indc2 = arr_indc(1).ToString()
        code_008 = arr_indc(2).ToString()
        code_053 = arr_indc(3).ToString()

        ' The id has to be taken here, after the loop. GenMainID reads the current maximum, and
        ' Get_Subdivision may have inserted records above. Taking the id before the loop would
        ' hand the same id to the first new subdivision record, and the main insert would then
        ' repeat it.
        auth_maxid = GenMainID()

        ' Status 1 is written for every record created here, and Get_Subdivision writes the same
        ' value for the subdivision records it creates.
        Dim status As String = "1"
        ' Values pair with columns as follows. AUTHVIEWOPAC receives view_index from
        ' ConvertToAuthHeading, AUTHVIEWCATALOG receives view_opac from ConvertToAuthCatalog, and
        ' AUTHVIEWINDEX receives the index string with subdivision ids. SEEID receives auth_indc2,
        ' and AUTHINDC1 and AUTHINDC2 receive the converted indicators. Check_Repeatable therefore
        ' compares against catalog-converter output, and Check_Similarity against
        ' heading-converter output.
        strSQL = "insert into LIB_AUTHMAIN(AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHLANG, SEESTATUS, SEEID, TYPEID, LEADER, AUTHTAG, AUTHSTATUS, AUTHINDC1, AUTHINDC2)"
        strSQL &= " values ('" & auth_maxid & "', "
        strSQL &= " '" & SqlText(view_index) & "', "
        strSQL &= " '" & SqlText(view_opac) & "', "
        strSQL &= " '" & SqlText(view_catalog) & "', "
        strSQL &= " '" & lang_code & "', "
        strSQL &= " '" & SqlText(see_status) & "', "
        strSQL &= " '" & auth_indc2 & "', "
        strSQL &= " '" & SqlText(auth_type) & "', "
        strSQL &= " '" & SqlText(leader) & "', "
        strSQL &= " '" & SqlText(auth_tag) & "', "
        strSQL &= " '" & status & "', '" & SqlText(code_008) & "', '" & SqlText(code_053) & "')"
        db.Execute(strSQL)

        ' Each call deletes the links of auth_maxid before inserting, so only the last row's links
        ' survive. That row holds the index string accumulated through the last subdivision, so it
        ' carries every subdivision of the heading. With no subdivisions, the table is empty and
        ' no links are written.
        For Each dr As DataRow In dt_subdv.Rows
            Insert_Subdivision_Control(dr("INDEXID").ToString(), auth_maxid)
        Next

        '-------------------------------------------------------------------- 
        ' Generate control fields (001, 003, 005, 008)
        If gen_accessory = True Then
            ' The control-field rows 001, 003, 005 and 008 are written for auth_maxid only when
            ' gen_accessory is True. The main row already exists by then, so the control rows
            ' refer to a stored id.
            Generate_Accessory(auth_maxid, auth_type, auth_tag, accessory_content)
        End If

        ' Fill auth history
        FillAuthHistory(auth_maxid, BelsaVik.Member.Users.UserID, "4")

        ' Only the main record's id is returned. Ids of subdivision records created along the way
        ' are kept only in the stored index view and in the subdivision links.
        Return auth_maxid
    End Function

    ''' <summary>
    ''' Produces the catalog form of a heading. Subfields stay delimited, w subfields are dropped,
    ''' and punctuation is added to each value according to the code of the subfield that follows
    ''' it. For 5XX tags, a w subfield starting with g or h becomes a $wg or $wh prefix on the
    ''' result, which ConvertToAuthHeading reads back as BT or NT. Type 4, and any type or tag not
    ''' listed, yields an empty string.
    ''' </summary>
    Public Function ConvertToAuthCatalog(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String) As String
        '*************************************************************** 
        ' Function: ConvertToAuthCatalog
        ' Purpose: 'For convert subdivision view catalog to view opac 
        '***************************************************************
        Dim view_opac As String = ""
        Dim content_array() As String = {}
        Dim temp_1, temp_2 As String
        Dim sub_field As String = ""

        ' VB compares Nothing as equal to an empty string, so both return an empty result here
        ' before Split is reached.
        If view_catalog = "" Then
            Return view_opac
        End If

        content_array = view_catalog.Split(SubfieldCode)

        ' Every branch below walks the subfields the same way. sub_field_temp looks ahead to the
        ' code of the next subfield and is empty for the last one. temp_1 is the trimmed value
        ' without its code. check_comma is set when the value already ends in a comma, full stop,
        ' semicolon or colon, and in that case no further mark is added.
        Select Case auth_type
            Case "1", "3" 'Personal name, Geographic Name 
                Dim sub_field_temp As String = ""
                Select Case auth_tag
                    Case "100", "500", "400"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            ' The Try covers an empty next element, whose Substring(0, 1) throws.
                            ' The look-ahead is then treated as the end of the heading, so the
                            ' current value gets end-of-heading punctuation.
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try
                            End If

                            ' Empty elements, from adjacent or trailing delimiters, are skipped
                            ' without output. So are elements holding only a code, through the
                            ' temp_1 check below. This makes the converter tolerant of input that
                            ' ConvertToAuthHeading would reject.
                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                ' Substring(1) drops the code letter, and Trim then removes spaces
                                ' at both ends, so 'a Smith, John ' yields 'Smith, John'.
                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    ' 'Smith, John' ends in n, so check_comma stays False and a
                                    ' mark may be appended. '1900-' ends in a hyphen, which isn't
                                    ' one of the counted marks, so it is treated the same way.
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    ' Subfield w never appears in the output. It only sets
                                    ' relation_code, and only for the 5XX tag of this branch.
                                    If sub_field <> "w" Then
                                        ' For personal and geographic names the next code chooses
                                        ' the mark. Before b nothing is added, even without a
                                        ' mark. Before c, d, e, m, n or o a comma is added, before
                                        ' q nothing, and before any other code a full stop. The
                                        ' last subfield gets nothing, so $aSmith, John$cSir
                                        ' becomes $aSmith, John,$cSir.
                                        Select Case sub_field_temp
                                            Case "b"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            Case "c", "d", "e", "m", "n", "o"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "q"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    ' Appending an empty string leaves the value as it
                                                    ' is, so a following q never adds punctuation.
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ""
                                                End If
                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    ' The last subfield is left without a mark, which
                                                    ' keeps a closing full stop off the heading. Earlier
                                                    ' subfields followed by an unlisted code get one.
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If

                                        End Select
                                    Else
                                        If auth_tag = "500" Then
                                            ' content_array(i) still starts with the code w, so
                                            ' index 1 is the first character of the w value. g
                                            ' sets the prefix to $wg and h to $wh. Any other
                                            ' character leaves the prefix empty, so nothing is
                                            ' added in front.
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"
                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"

                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        ' Tags 100 and 400 are only trimmed. Tag 500 gets the prefix found above
                        ' in front, so a heading with a g in its w subfield comes out as
                        ' $wg$aSmith, John.
                        Select Case auth_tag
                            Case "100", "400"
                                view_opac = Trim(view_opac)
                            Case "500"
                                view_opac = relation_code & Trim(view_opac)
                        End Select

                    ' Corporate names differ from personal names in three places. A following b
                    ' adds a full stop, a following c or d adds a comma, and any other following
                    ' code adds a full stop. So $aUnited States$bArmy becomes $aUnited
                    ' States.$bArmy.
                    Case "110", "410", "510"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try
                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "b"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                End If
                                            Case "c", "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If

                                            Case Else

                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "510" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"
                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"

                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "110", "410"
                                view_opac = Trim(view_opac)
                            Case "510"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                    ' Meeting names: before b a full stop, and before c a comma. Before n nothing
                    ' is added, and before any other code a comma rather than a full stop.
                    Case "111", "411", "511"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try
                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "b"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                End If
                                            Case "c"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    ' This test looks at the current code, not the next
                                                    ' one. A value in a followed by d gets no comma,
                                                    ' while any other subfield followed by d gets one.
                                                    ' So $aConference on Physics$d1990 keeps the name
                                                    ' without a comma.
                                                    If sub_field = "a" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                    End If
                                                End If
                                            Case "n"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    ' Both branches append the value unchanged, so a
                                                    ' value followed by n never gets a mark.
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                End If

                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "511" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"
                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"

                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "111", "411"
                                view_opac = Trim(view_opac)
                            Case "511"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                    ' Uniform titles: a comma before d, a full stop before any other code, and
                    ' nothing after the last subfield. So $aBible$pPsalms becomes
                    ' $aBible.$pPsalms.
                    Case "130", "430", "530"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If

                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "530" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"
                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"

                                            End Select

                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "130", "430"
                                view_opac = Trim(view_opac)
                            Case "530"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                End Select
            ' For subject headings, the name branches repeat the rules above with two additions. A
            ' value followed by v, x, y or z is copied without an added mark. A value followed by
            ' w is not written at all.
            Case "2" 'Subject heading 
                Dim sub_field_temp As String = ""
                Select Case auth_tag
                    Case "100", "500", "400"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "b"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            Case "c", "d", "e", "m", "n", "o"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "q"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                End If
                                            ' No mark is added before a subdivision here; the ' --
                                            ' ' joiner belongs only to the heading form built by
                                            ' ConvertToAuthHeading.
                                            Case "v", "x", "y", "z"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            ' When the next subfield is w, this value is dropped
                                            ' along with the w subfield itself.
                                            Case "w"

                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "500" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"

                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"
                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "100", "400"
                                view_opac = Trim(view_opac)
                            Case "500"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                    Case "110", "410", "510"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "b"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                End If
                                            Case "c", "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "w"

                                            Case "v", "x", "y", "z"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "510" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"

                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"
                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "110", "410"
                                view_opac = Trim(view_opac)
                            Case "510"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                    Case "111", "411", "511"
                        ' In this branch the prefix starts as RT rather than empty. Tag 511
                        ' without a g or h in its w subfield therefore gives a result beginning
                        ' with RT.
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If

                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "b"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                End If
                                            Case "c"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field = "a" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                    End If
                                                End If
                                            Case "n"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                End If
                                            Case "w"

                                            Case "v", "x", "y", "z"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "511" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"

                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"
                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "111", "411"
                                view_opac = Trim(view_opac)
                            Case "511"
                                view_opac = relation_code & Trim(view_opac)
                        End Select

                    Case "130", "430", "530"
                        Dim relation_code As String = ""
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If


                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "d"
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1 & ","
                                                End If
                                            Case "v", "x", "y", "z"
                                                view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        If auth_tag = "530" Then
                                            Select Case content_array(i).Substring(1, 1)
                                                Case "g"
                                                    relation_code = SubfieldCode & "wg"

                                                Case "h"
                                                    relation_code = SubfieldCode & "wh"
                                            End Select
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "130", "430"
                                view_opac = Trim(view_opac)
                            Case "530"
                                view_opac = relation_code & Trim(view_opac)
                        End Select
                    ' Topical and geographic subject tags. The prefix again starts as RT, and for
                    ' 5XX tags it is followed by five spaces before the heading.
                    Case "148", "150", "151", "155", "448", "450", "451", "455", "548", "550", "551", "555"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                Try
                                    sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                                Catch ex As Exception
                                    sub_field_temp = ""
                                End Try

                            End If


                            If content_array(i) <> "" Then
                                sub_field = content_array(i).Substring(0, 1)
                                content_array(i) = content_array(i).Replace(Chr(30), "")

                                temp_1 = Trim(content_array(i).Substring(1).ToString())

                                If temp_1 <> "" Then
                                    temp_2 = temp_1.Substring(temp_1.Length - 1)
                                    Dim check_comma As Boolean = False

                                    If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                        check_comma = True
                                    End If

                                    If sub_field <> "w" Then
                                        Select Case sub_field_temp
                                            Case "v", "x", "y", "z"
                                                If check_comma = True Then
                                                    ' A value followed by a subdivision loses its last
                                                    ' character when that character is a counted mark.
                                                    ' Thailand. before $x becomes Thailand, and with $x
                                                    ' History following, the result is
                                                    ' $aThailand$xHistory.
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1.Substring(0, temp_1.Length - 1)
                                                Else
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                End If
                                            Case "w"

                                            ' Apart from values followed by a subdivision or by w,
                                            ' every value in this branch is copied unchanged. No
                                            ' comma or full stop is ever added here.
                                            Case Else
                                                If check_comma = True Then
                                                    view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                Else
                                                    If sub_field_temp = "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    ElseIf sub_field_temp <> "" Then
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1
                                                    Else
                                                        view_opac = view_opac & SubfieldCode & sub_field & temp_1 & "."
                                                    End If
                                                End If
                                        End Select
                                    Else
                                        Select Case auth_tag
                                            Case "548", "550", "551", "555"
                                                Select Case content_array(i).Substring(1, 1)
                                                    Case "g"
                                                        relation_code = SubfieldCode & "wg"

                                                    Case "h"
                                                        relation_code = SubfieldCode & "wh"
                                                End Select
                                        End Select
                                    End If
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "148", "150", "151", "155", "448", "450", "451", "455"
                                view_opac = Trim(view_opac)
                            Case "548", "550", "551", "555"
                                ' The prefix and five spaces go in front of the trimmed heading.
                                ' Tag 551 with g in its w subfield gives $wg     $aThailand, and
                                ' without g or h gives RT     $aThailand.
                                view_opac = relation_code & "     " & Trim(view_opac)
                        End Select

                End Select
            Case "4" 'Subdivision
        End Select
        ' Only one trailing full stop is removed, so ...Army. becomes ...Army. A heading ending in
        ' another mark keeps it, and prefixes at the front stay.
        If view_opac.Length <> 0 Then
            If view_opac.Substring(view_opac.Length - 1) = "." Then
                view_opac = view_opac.Substring(0, view_opac.Length - 1)
            End If
        End If

        Return view_opac
    End Function

    ''' <summary>
    ''' Turns a delimited heading into plain display text. Delimiters and codes are dropped, values
    ''' are joined with a space or the mark chosen by the next code, and subject subdivisions are
    ''' joined with ' -- '. For 5XX tags the result starts with a relation label and five spaces: BT
    ''' for a w value beginning with g, NT for h, RT otherwise. Generate_Authority feeds it
    ''' ConvertToAuthCatalog output, whose $wg or $wh prefix supplies the label.
    ''' </summary>
    Public Function ConvertToAuthHeading(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String) As String
        '*************************************************************** 
        ' Function: ConvertToAuthHeading
        ' Purpose: 'For convert subdivision index into heading form
        '***************************************************************
        Dim view_index As String = ""
        Dim content_array() As String = {}
        Dim temp_1, temp_2 As String
        Dim sub_field As String = ""

        ' The walk below has no guard for empty elements or blank values. An empty subfield, or
        ' one holding only its code, makes a Substring throw, so every subfield must carry a code
        ' and some text.
        If view_catalog = "" Then
            Return view_index
        End If

        content_array = view_catalog.Split(SubfieldCode)

        Select Case auth_type
            Case "1", "3" 'Personal name, Geographic Name 
                Dim sub_field_temp As String = ""
                Select Case auth_tag
                    Case "100", "500", "400"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Heading punctuation mirrors the catalog rules but adds the
                                ' separating space itself. Before b a space is added, before c, d,
                                ' e, m, n or o a comma and space, before q a space, and otherwise
                                ' a full stop and space. A value already ending in a mark gets
                                ' only the space.
                                Select Case sub_field_temp
                                    Case "b"
                                        view_index = view_index & temp_1 & " "
                                    Case "c", "d", "e", "m", "n", "o"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "q"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & " "
                                        End If
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                ' The last value gets no trailing mark or space, so
                                                ' the heading never ends in a separator.
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "500" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            ' The g or h in a w subfield, including the $wg or $wh
                                            ' prefix placed by ConvertToAuthCatalog, becomes BT or
                                            ' NT. Without either, the label stays RT.
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If


                        Next

                        ' Tags 100 and 400 are trimmed. Tag 500 gets its label and five spaces in
                        ' front, as in BT     Smith, John.
                        Select Case auth_tag
                            Case "100", "400"
                                view_index = Trim(view_index)
                            Case "500"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "110", "410", "510"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Corporate names: before b a full stop, before c or d a comma,
                                ' otherwise a full stop, each followed by a space. For $aUnited
                                ' States.$bArmy, the first value already ends in a full stop and
                                ' gets only a space, giving United States. Army overall.
                                Select Case sub_field_temp
                                    Case "b"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ". "
                                        End If
                                    Case "c", "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "510" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "110", "410"
                                view_index = Trim(view_index)
                            Case "510"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "111", "411", "511"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Meeting names: before d, the comma is skipped when the current
                                ' subfield is a. Before n only a space is added, and any other
                                ' following code gets a comma and space.
                                Select Case sub_field_temp
                                    Case "b"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ". "
                                        End If
                                    Case "c"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field = "a" Then
                                                view_index = view_index & temp_1 & " "
                                            Else
                                                view_index = view_index & temp_1 & ", "
                                            End If
                                        End If
                                    Case "n"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & " "
                                        End If
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ", "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "511" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "111", "411"
                                view_index = Trim(view_index)
                            Case "511"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "130", "430", "530"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If


                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Uniform titles: a comma and space before d, a full stop and
                                ' space before anything else, and nothing after the last value.
                                Select Case sub_field_temp
                                    Case "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "530" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select

                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "130", "430"
                                view_index = Trim(view_index)
                            Case "530"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                End Select
            Case "2" 'Subject heading 
                Dim sub_field_temp As String = ""
                Select Case auth_tag
                    Case "100", "500", "400"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' In subject headings a value followed by b is appended with no
                                ' space at all, so the b value follows it directly. A value
                                ' followed by w is left out.
                                Select Case sub_field_temp
                                    Case "b"
                                        view_index &= temp_1
                                    Case "c", "d", "e", "m", "n", "o"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "q"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & " "
                                        End If
                                    Case "v", "x", "y", "z"
                                        ' A value followed by a subdivision is closed with ' -- ',
                                        ' so $aSmith, John$xBiography gives Smith, John --
                                        ' Biography.
                                        view_index = view_index & temp_1 & " -- "
                                    Case "w"

                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "500" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If


                        Next

                        Select Case auth_tag
                            Case "100", "400"
                                view_index = Trim(view_index)
                            Case "500"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "110", "410", "510"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Corporate subjects combine the corporate rules above with the
                                ' subject rules: ' -- ' before a subdivision, and nothing for a
                                ' value followed by w.
                                Select Case sub_field_temp
                                    Case "b"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ". "
                                        End If
                                    Case "c", "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "w"

                                    Case "v", "x", "y", "z"
                                        view_index = view_index & temp_1 & " -- "
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "510" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "110", "410"
                                view_index = Trim(view_index)
                            Case "510"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "111", "411", "511"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If

                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Meeting subjects combine the meeting rules above with ' -- '
                                ' before a subdivision, and drop any value followed by w.
                                Select Case sub_field_temp
                                    Case "b"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ". "
                                        End If
                                    Case "c"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field = "a" Then
                                                view_index = view_index & temp_1 & " "
                                            Else
                                                view_index = view_index & temp_1 & ", "
                                            End If
                                        End If
                                    Case "n"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & " "
                                        End If
                                    Case "w"

                                    Case "v", "x", "y", "z"
                                        view_index = view_index & temp_1 & " -- "
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ", "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "511" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "111", "411"
                                view_index = Trim(view_index)
                            Case "511"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "130", "430", "530"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If


                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Uniform-title subjects: a comma before d and ' -- ' before a
                                ' subdivision. A value followed by w falls to the last case and
                                ' gets a full stop.
                                Select Case sub_field_temp
                                    Case "d"
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            view_index = view_index & temp_1 & ", "
                                        End If
                                    Case "v", "x", "y", "z"
                                        view_index = view_index & temp_1 & " -- "
                                    Case Else
                                        If check_comma = True Then
                                            view_index = view_index & temp_1 & " "
                                        Else
                                            If sub_field_temp = "" Then
                                                view_index &= temp_1
                                            Else
                                                view_index = view_index & temp_1 & ". "
                                            End If
                                        End If
                                End Select
                            Else
                                If auth_tag = "530" Then
                                    Select Case content_array(i).Substring(1, 1)
                                        Case "g"
                                            relation_code = "BT"

                                        Case "h"
                                            relation_code = "NT"
                                    End Select
                                End If
                            End If
                        Next

                        Select Case auth_tag
                            Case "130", "430"
                                view_index = Trim(view_index)
                            Case "530"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                    Case "148", "150", "151", "155", "448", "450", "451", "455", "548", "550", "551", "555"
                        Dim relation_code As String = "RT"
                        For i As Integer = 1 To content_array.Length - 1
                            sub_field_temp = ""
                            If i < (content_array.Length - 1) Then
                                sub_field_temp = content_array(i + 1).Substring(0, 1).ToString()
                            End If


                            sub_field = content_array(i).Substring(0, 1)
                            content_array(i) = content_array(i).Replace(Chr(30), "")

                            temp_1 = Trim(content_array(i).Substring(1).ToString())

                            temp_2 = temp_1.Substring(temp_1.Length - 1)
                            Dim check_comma As Boolean = False

                            If temp_2 = "," Or temp_2 = "." Or temp_2 = "," Or temp_2 = ";" Or temp_2 = ":" Then
                                check_comma = True
                            End If

                            If sub_field <> "w" Then
                                ' Topical and geographic headings keep only some values. A value
                                ' followed by a subdivision is closed with ' -- ', and one
                                ' followed by b gets a space. The last value is added as it is,
                                ' and a value followed by any other code contributes nothing.
                                ' $aThailand.$xHistory$zBangkok gives Thailand -- History --
                                ' Bangkok.
                                Select Case sub_field_temp
                                    Case "v", "x", "y", "z"
                                        If check_comma = True Then
                                            ' Exactly one character is removed, so Thailand.
                                            ' becomes Thailand, while Thailand., loses only its
                                            ' comma.
                                            view_index = view_index & temp_1.Substring(0, temp_1.Length - 1).ToString() & " -- "
                                        Else
                                            view_index = view_index & temp_1 & " -- "
                                        End If
                                    Case "w"

                                    Case "b"
                                        view_index = view_index & temp_1 & " "      ' Add space after b subfield
                                    Case Else
                                        If sub_field_temp = "" Then
                                            view_index &= temp_1
                                        End If
                                End Select
                            Else
                                Select Case auth_tag
                                    Case "548", "550", "551", "555"
                                        Select Case content_array(i).Substring(1, 1)
                                            Case "g"
                                                relation_code = "BT"

                                            Case "h"
                                                relation_code = "NT"
                                        End Select
                                End Select
                            End If
                        Next

                        Select Case auth_tag
                            Case "148", "150", "151", "155", "448", "450", "451", "455"
                                view_index = Trim(view_index)
                            ' When the catalog form began with RT and spaces, that text sits
                            ' before the first delimiter in element 0 and is never read, so the
                            ' label stays RT.
                            Case "548", "550", "551", "555"
                                view_index = relation_code & "     " & Trim(view_index)
                        End Select
                End Select
            ' Subdivision records: each v, x, y or z value is appended after ' -- ', and the
            ' leading four characters are cut off afterwards. So $xHistory$zBangkok gives History
            ' -- Bangkok. At least one subdivision is required, or the Substring(4) below throws
            ' on the empty string.
            Case "4" 'Subdivision
                For i As Integer = 1 To content_array.Length - 1
                    sub_field = content_array(i).Substring(0, 1)
                    content_array(i) = content_array(i).Replace(Chr(30), "")

                    Select Case sub_field
                        Case "v", "x", "y", "z"
                            view_index = view_index & " -- " & Trim(content_array(i).Substring(1).ToString())
                        Case "a"
                            ' MessageBox.Show is modal, so the conversion waits until the user
                            ' closes the box. The a value is then left out and the loop continues.
                            MessageBox.Show("มีการลงรหัสเขตข้อมูลย่อยผิดพลาด")
                    End Select
                Next
                ' Substring(4) removes the ' -- ' in front of the first subdivision.
                view_index = Trim(view_index.Substring(4).ToString())
        End Select

        If view_index.Length <> 0 Then
            ' Each replacement makes a single pass. Two spaces become one, but a run of three
            ' shrinks to two during the first replacement, so the three-space replacement then
            ' finds nothing and two spaces remain.
            Return view_index.Replace("  ", " ").Replace("   ", " ").ToString()
        Else
            Return view_index
        End If

    End Function

    ''' <summary>
    ''' Maps a bibliographic field's indicators onto the authority record and derives the 053 and
    ''' 008 codes from them. Results come back as a four-element array in the order 053 code, 008
    ''' code, first indicator, second indicator. Types other than 1, 2 and 3 return the indicators
    ''' as passed, and both codes as a single space.
    ''' </summary>
    Public Function ConvertIndcBibToIndcAuth(ByVal auth_type As String, ByVal bib_tag As String, ByVal indc1 As String, ByVal indc2 As String, ByVal auth_lang As String) As String()
        '*************************************************************** 
        ' Function: ConvertIndcBibToIndcAuth
        ' Purpose: 'For convert useful data from bib field to auth field
        '***************************************************************
        Dim code_053 As String = " "
        Dim code_008 As String = " "

        ' A VB array declared with upper bound 3 has indexes 0 to 3, giving the four slots filled
        ' below.
        Dim out_indc(3) As String

        Select Case auth_type
            Case "1"
                Select Case bib_tag 'main entry

                    ' For bib tag 130, the first indicator moves to the second position and also
                    ' becomes the 053 code. Indicators '0' and ' ' give first ' ', second '0', 053
                    ' '0' and 008 ' '.
                    Case "130"
                        indc2 = indc1
                        indc1 = " "
                        code_053 = indc2
                        code_008 = " "
                    ' Other name tags keep the first indicator, blank the second, and copy the
                    ' first into the 053 code.
                    Case Else
                        indc2 = " "
                        code_053 = indc1
                        code_008 = " "
                End Select
            Case "2" 'Subject heading
                Select Case bib_tag
                    ' Name subjects keep the first indicator and copy it to the 053 code. The
                    ' second indicator becomes the 008 code, with an empty or blank one replaced
                    ' by 4, and is then blanked. Indicators '1' and '0' give the array '1', '0',
                    ' '1', ' '.
                    Case "600", "610", "611"
                        code_053 = indc1
                        If indc2 = "" Or indc2 = " " Then
                            code_008 = "4"
                        Else
                            code_008 = indc2
                        End If
                        indc2 = " "
                    ' For 630, the first indicator shifts to the second position and the 008 code
                    ' comes from it. Only an empty string, not a single space, is replaced by 4
                    ' here, and the 053 code stays a space.
                    Case "630"
                        indc2 = indc1
                        indc1 = " "
                        If indc2 = "" Then
                            code_008 = "4"
                        Else
                            code_008 = indc2
                        End If
                    ' Other subject tags blank both indicators and the 053 code, and choose the
                    ' 008 code from the language: 4 for tha, 0 otherwise. A Thai heading therefore
                    ' gives the array ' ', '4', ' ', ' '.
                    Case Else
                        indc1 = " "
                        indc2 = " "
                        code_053 = " "
                        If auth_lang = "tha" Then
                            code_008 = "4"
                        Else
                            code_008 = "0"
                        End If
                End Select


            Case "3"
                Select Case bib_tag 'geographic name

                    ' For 830, the first indicator is blanked, and the second is both kept and
                    ' copied to the 008 code.
                    Case "830"
                        indc1 = " "
                        code_053 = " "
                        code_008 = indc2
                    ' Other geographic tags follow the type 1 rule: second indicator blanked,
                    ' first copied to the 053 code.
                    Case Else
                        indc2 = " "
                        code_053 = indc1
                        code_008 = " "
                End Select
        End Select

        out_indc(0) = code_053
        out_indc(1) = code_008
        out_indc(2) = indc1
        out_indc(3) = indc2

        Return out_indc
    End Function

    ''' <summary>
    ''' Appends one history row for an action on an authority, stamped with the local date and time.
    ''' Any database error is caught and discarded, so a failed history write never interrupts the
    ''' caller.
    ''' </summary>
    Public Sub FillAuthHistory(ByVal auth_id As String, ByVal officer As String, ByVal auth_action_id As String)
        '*************************************************************** 
        ' Function: FillAuthHistory
        ' Purpose: 'For generate authority record in authority history 
        '***************************************************************
        Dim db As New BelsaVik.Database.DbExecute
        ' The year pattern yyy prints at least three digits, which gives all four digits of a
        ' four-digit year. The 14-character string then splits into the date at position 8 and the
        ' time after it.
        Dim currtime As String = Format(Now, "yyyMMddHHmmss")
        Dim dd, tt As String
        dd = currtime.Substring(0, 8).ToString()
        tt = currtime.Substring(8).ToString()
        strSQL = "insert into LIB_AUTHHISTORY(OFFICERID, AUTHID, HISDATE, HISTIME, AUTHACTID)"
        strSQL &= " values('" & SqlText(officer) & "', '" & SqlText(auth_id) & "', '" & dd & "', '" & tt & "', '" & SqlText(auth_action_id) & "')"
        Try
            db.Execute(strSQL)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the four control fields of an authority as LIB_AUTHACCESSORY rows in the order 001,
    ''' 003, 005, 008. 001 holds the id, 003 OrgCode, 005 the creation timestamp and 008 a
    ''' fixed-length code string. Each content ends in Chr(30), the terminator the rest of this
    ''' class strips when reading values.
    ''' </summary>
    Public Sub Generate_Accessory(ByVal authority_id As String, ByVal auth_type As String, ByVal auth_tag As String, ByVal view_catalog As String)
        Dim db As New BelsaVik.Database.DbExecute
        ' For most types, the 008 string is today's date as yyMMdd followed by a fixed pattern.
        ' Its characters are written as they stand.
        Dim _008_temp As String = Format(Now, "yyMMdd") & "|||a||||||||##########||#|||####||"
        Dim sh_id As String = "|"
        ' Only type 4 changes the 008 string; Get_Subdivision passes type 4 for new subdivision
        ' records. sh_id takes one code from the tag: 180 gives a, 181 d, 182 c and 185 b. Any
        ' other tag keeps |.
        Select Case auth_type
            Case "4"
                Select Case auth_tag
                    Case "180"
                        sh_id = "a"
                    Case "181"
                        sh_id = "d"
                    Case "182"
                        sh_id = "c"
                    Case "185"
                        sh_id = "b"
                End Select
                ' This pattern starts without a date, unlike the default one, and carries sh_id at
                ' a fixed position.
                _008_temp = "|||d|||||||" & sh_id & "##########||#|||####||"

        End Select

        '-------------------------------------------------------------------- 
        ' 001 and 003

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        ' ACCLINENUM runs 1 to 4 in the order the rows are written. The id appears both as the 001
        ' content and in AUTHID.
        strSQL &= " values ('001', '', '', '" & SqlText(authority_id) & Chr(30) & "', '1', '" & SqlText(authority_id) & "')"
        db.Execute(strSQL)

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('003', '', '', '" & OrgCode & Chr(30) & "', '2', '" & SqlText(authority_id) & "')"
        db.Execute(strSQL)

        '-------------------------------------------------------------------- 
        'Date & Time that record created
        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        ' 005 uses the date and time to the second, then a full stop and tenths of a second, so a
        ' clock reading of 14:05:09.3 ends the content in 140509.3.
        strSQL &= " values ('005', '', '', '" & Format(Now, "yyyyMMddHHmmss.f") & Chr(30) & "', '3', '" & SqlText(authority_id) & "')"
        db.Execute(strSQL)

        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
        strSQL &= " values ('008', '', '', '" & _008_temp & Chr(30) & "', '4', '" & SqlText(authority_id) & "')"
        db.Execute(strSQL)
    End Sub

    ''' <summary>
    ''' Finds or creates the authority record for one subdivision and returns its id. view_catalog
    ''' is a single subfield with its delimiter, such as $xHistory with SubfieldCode shown as $, and
    ''' auth_tag is the tag chosen for its code. A new record is stored as type 4 with its control
    ''' fields and a history entry. Later calls for the same text and tag reuse it.
    ''' </summary>
    Public Function Get_Subdivision(ByVal view_catalog As String, ByVal auth_tag As String) As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim subdivision_id As String = ""
        Dim auth_type As String = "0"
        Dim _008 As String = "4"
        Dim auth_maxid As String = ""

        strSQL = "select authid "
        strSQL &= " from lib_authmain"
        ' The match ignores case, spaces and Chr(30) on both sides, so $xWorld war and $x world
        ' War find the same record. When several match, the ordering makes the earliest id win.
        strSQL &= " where authtag = '" & SqlText(auth_tag) & "' and lower(replace(replace(authviewcatalog,chr(30),''),' ','')) ='" & view_catalog.ToLower().Replace(Chr(30), "").Replace("'", "''").Replace(" ", "").ToString() & "'"
        strSQL &= " order by authid asc"
        ' dt is the shared field, so any result an earlier call left there is replaced.
        dt = db.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            subdivision_id = dt.Rows(0)("authid").ToString()
        Else
            Dim leader_temp As String = "#####nz##a22#####o##4500"
            Dim lang_code As String = "eng"
            Dim auth_indc1 As String = "0"
            Dim auth_indc2 As String = "0"
            ' Index 0 is the delimiter and index 1 the code, so index 2 is the first character of
            ' the value. A subfield with no value text makes this Substring throw.
            Dim leader1 As String = view_catalog.Substring(2, 1)

            Select Case Asc(leader1)
                Case _
                    Asc("a") To Asc("z"), _
                    Asc("A") To Asc("Z"), Asc("0") To Asc("9")
                    lang_code = "eng"
                Case 161 To 206, 224 To 228 ' Thai consonants and leading vowels
                    lang_code = "tha"
                Case Else
                    lang_code = "oth"
            End Select
            ' The id is taken only after the lookup finds nothing, and the insert follows straight
            ' away, before any other id is generated.
            auth_maxid = GenMainID()

            ' Values pair with columns as follows. AUTHVIEWOPAC gets the value without delimiter
            ' and code, AUTHVIEWCATALOG and AUTHVIEWINDEX the full subfield, and SEESTATUS the '0'
            ' held in auth_type. SEEID gets '0', TYPEID the '4' held in _008, and the leader, the
            ' tag and status 1 follow. Later calls match against this stored AUTHVIEWCATALOG.
            strSQL = "insert into LIB_AUTHMAIN(AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHLANG, SEESTATUS, SEEID, TYPEID, LEADER, AUTHTAG, AUTHSTATUS)"
            strSQL &= " values ('" & auth_maxid & "', "
            strSQL &= " '" & SqlText(view_catalog.Substring(2).ToString()) & "', "
            strSQL &= " '" & SqlText(view_catalog) & "', "
            strSQL &= " '" & SqlText(view_catalog) & "', "
            strSQL &= " '" & lang_code & "', "
            strSQL &= " '" & auth_type & "', "
            strSQL &= " '" & auth_indc2 & "', "
            strSQL &= " '" & _008 & "', "
            strSQL &= " '" & leader_temp & "', "
            strSQL &= " '" & SqlText(auth_tag) & "',"
            strSQL &= "'1') "
            db.Execute(strSQL)

            '-------------------------------------------------------------------- 
            ' Generate control fields (001, 003, 005, 008)
            Generate_Accessory(auth_maxid, _008, auth_tag, view_catalog)

            subdivision_id = auth_maxid

            ' Logs action 4, the same code Generate_Authority logs for the records it creates.
            FillAuthHistory(subdivision_id, BelsaVik.Member.Users.UserID, "4")
        End If

        Return subdivision_id
    End Function

    ''' <summary>
    ''' Builds the index form of a heading. a and other subfields pass through with Chr(30) removed
    ''' and without trimming. Each v, x, y or z is replaced by its code and, in parentheses, the id
    ''' of its subdivision record, creating that record if needed. With SubfieldCode shown as $,
    ''' $aThailand$xHistory gives $aThailand$x(a00000042) when History under tag 180 has that id.
    ''' </summary>
    Public Function Get_View_Index(ByVal view_catalog As String) As String
        Dim view_index As String = ""
        Dim content_array() As String = {}
        content_array = view_catalog.Split(SubfieldCode)

        ' Every element after the first must hold at least a code letter, or Substring(0, 1)
        ' throws.
        For i As Integer = 1 To content_array.Length - 1
            Dim sub_field As String = content_array(i).Substring(0, 1).ToString()
            content_array(i) = content_array(i).Replace(Chr(30), "")

            Select Case sub_field
                Case "a"
                    view_index &= SubfieldCode & content_array(i).ToString()
                Case "v"
                    Dim new_auth_tag As String = "185"
                    Dim s_id As String = Get_Subdivision(SubfieldCode & content_array(i).ToString(), new_auth_tag)
                    view_index = view_index & SubfieldCode & sub_field & "(" & s_id & ")"
                Case "x"
                    Dim new_auth_tag As String = "180"
                    Dim s_id As String = Get_Subdivision(SubfieldCode & content_array(i).ToString(), new_auth_tag)
                    view_index = view_index & SubfieldCode & sub_field & "(" & s_id & ")"
                Case "y"
                    Dim new_auth_tag As String = "182"
                    Dim s_id As String = Get_Subdivision(SubfieldCode & content_array(i).ToString(), new_auth_tag)
                    view_index = view_index & SubfieldCode & sub_field & "(" & s_id & ")"
                Case "z"
                    Dim new_auth_tag As String = "181"
                    Dim s_id As String = Get_Subdivision(SubfieldCode & content_array(i).ToString(), new_auth_tag)
                    view_index = view_index & SubfieldCode & sub_field & "(" & s_id & ")"

                Case Else
                    view_index &= SubfieldCode & content_array(i).ToString()
            End Select
        Next

        Return view_index
    End Function

    ''' <summary>
    ''' Replaces the subdivision links of one authority with those found in an index string.
    ''' Existing links for authority_id are deleted first, so calling it again leaves only the links
    ''' from the last call. A string without subdivisions leaves the authority with no links.
    ''' </summary>
    Public Sub Insert_Subdivision_Control(ByVal view_index As String, ByVal authority_id As String)
        Dim db As New BelsaVik.Database.DbExecute

        strSQL = "delete from LIB_AUTHSUBDIVISIONCONTROL"
        strSQL &= " where authid = '" & SqlText(authority_id) & "'"
        db.Execute(strSQL)

        Dim content_array() As String = {}

        content_array = view_index.Split(SubfieldCode)

        Dim sub_field As String = ""
        Dim s_id As String = ""

        For i As Integer = 1 To content_array.Length - 1
            sub_field = content_array(i).Substring(0, 1).ToString()
            ' Only subdivision codes produce links, so $a text and other subfields are skipped.
            If sub_field = "v" OrElse sub_field = "x" OrElse sub_field = "y" OrElse sub_field = "z" Then
                ' Reads the id at a fixed position after the code and the opening parenthesis, so
                ' x(a00000042) gives a00000042. This depends on ids being nine characters, as
                ' GenMainID produces up to a99999999. An element shorter than eleven characters
                ' makes Substring throw.
                s_id = content_array(i).Substring(2, 9).ToString()
                strSQL = "insert into LIB_AUTHSUBDIVISIONCONTROL(subdivisionid, authid)"
                strSQL &= " values('" & SqlText(s_id) & "', '" & SqlText(authority_id) & "')"
                db.Execute(strSQL)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes an authority's control fields, its main row and its see-also rows by id, one
    ''' statement per table in that order.
    ''' </summary>
    Public Sub Delete_Authority(ByVal auth_id As String)
        '*************************************************************** 
        ' Function: Delete_Authority
        ' Purpose: - To delete authority record in authority file
        '***************************************************************
        Dim db As New BelsaVik.Database.DbExecute
        strSQL = "delete from lib_authaccessory"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        db.Execute(strSQL)

        strSQL = "delete from lib_authmain"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        db.Execute(strSQL)

        strSQL = "delete from lib_authseealso"
        strSQL &= " where authid = '" & SqlText(auth_id) & "'"
        db.Execute(strSQL)

    End Sub

    ''' <summary>
    ''' Returns True when another record (one with a different authid) of the same type and tag
    ''' already has this catalog form. The database side lowercases and drops spaces, while the
    ''' argument is only lowercased. So with SubfieldCode shown as $, $aSmith,John matches a stored
    ''' $aSmith, John, but $aSmith, John does not.
    ''' </summary>
    Public Function Check_Repeatable(ByVal auth_type As String, ByVal auth_tag As String, ByVal view_catalog As String, ByVal auth_id As String) As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        Dim check As Boolean = False
        strSQL = "select authid from LIB_AUTHMAIN"
        strSQL &= " where typeid = '" & SqlText(auth_type) & "'"
        strSQL &= " and authtag = '" & SqlText(auth_tag) & "'"
        ' Excluding auth_id lets an edited record be checked without matching itself.
        strSQL &= " and authid <> '" & SqlText(auth_id) & "'"
        strSQL &= " and lower(replace(authviewcatalog,' ','')) ='" & SqlText(view_catalog.ToLower()) & "'"
        dt = db.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            check = False
        Else
            check = True
        End If

        Return check
    End Function

    ''' <summary>
    ''' Same test as Check_Repeatable, applied to AUTHVIEWOPAC, which Generate_Authority fills with
    ''' ConvertToAuthHeading output. The argument again has to be passed without spaces to match,
    ''' and True means another record already has that form.
    ''' </summary>
    Public Function Check_Similarity(ByVal auth_type As String, ByVal auth_tag As String, ByVal view_opac As String, ByVal auth_id As String) As Boolean
        '*************************************************************** 
        ' Function: Check_Similarity
        ' Purpose: - To check similar data in the database table
        '***************************************************************
        Dim db As New BelsaVik.Database.DbExecute
        Dim check As Boolean = False
        strSQL = "select authid from LIB_AUTHMAIN"
        strSQL &= " where typeid = '" & SqlText(auth_type) & "'"
        strSQL &= " and authtag = '" & SqlText(auth_tag) & "'"
        strSQL &= " and authid <> '" & SqlText(auth_id) & "'"
        strSQL &= " and lower(replace(authviewopac,' ','')) = '" & SqlText(view_opac.ToLower) & "'"
        dt = db.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            check = False
        Else
            check = True
        End If

        Return check
    End Function

    ''' <summary>
    ''' Returns the text of an exact-match search query without running it; the caller executes it.
    ''' The keyword and AUTHVIEWCATALOG are both lowercased and stripped of spaces before comparing.
    ''' auth_type '0' searches every type; otherwise auth_tag '0' searches every tag of that type.
    ''' Results carry the type names from LIB_AUTHTYPE, and the shared strSQL is left holding the
    ''' same text.
    ''' </summary>
    Public Function Gen_Search_SQL_Exactly(ByVal keyword As String, ByVal auth_type As String, ByVal auth_tag As String) As String
        Dim return_sql As String
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL &= " where "

        Select Case auth_type
            Case "0"
                ' With no type filter the WHERE clause starts directly with the keyword test, so
                ' the join condition appended below can begin with and in every case.
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower().Replace(" ", "")) & "'"
            Case Else
                strSQL &= " a.TYPEID = '" & SqlText(auth_type) & "'"

                Select Case auth_tag
                    Case "0"
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower().Replace(" ", "")) & "'"
                    Case Else
                        strSQL &= " and"
                        strSQL &= " AUTHTAG = '" & SqlText(auth_tag) & "'"
                        strSQL &= " and"
                        strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(keyword.ToLower().Replace(" ", "")) & "'"
                End Select
        End Select

        strSQL &= " and a.TYPEID = b.TYPEID"
        ' Sorting uses the first 100 characters of the catalog form as the key.
        strSQL &= " order by substr(AUTHVIEWCATALOG,1,100) ASC"

        return_sql = strSQL

        Return return_sql
    End Function

    ''' <summary>
    ''' Normalises a heading typed by a user. |, \, $ and ^ all become SubfieldCode, the first
    ''' letter of each value is uppercased, and a full stop at the very end is removed. Text before
    ''' the first delimiter is dropped, and the result is trimmed. So |asmith, john. gives the
    ''' delimiter, then aSmith, john.
    ''' </summary>
    Public Function Check_Format(ByVal check_auth_content As String) As String
        Dim corrected_content As String = ""
        Dim content_array() As String = {}
        check_auth_content = check_auth_content.Replace("|", SubfieldCode).ToString().Replace("\", SubfieldCode).ToString().Replace("$", SubfieldCode).ToString().Replace("^", SubfieldCode).ToString()
        content_array = check_auth_content.Split(SubfieldCode)
        For i As Integer = 1 To content_array.Length - 1
            ' Index 0 is the code and index 1 the first character of the value. Every subfield
            ' needs at least two characters, and a last subfield ending in a full stop needs
            ' three, or the Substring calls throw.
            Dim content_first As String = content_array(i).Substring(1, 1).ToUpper().ToString()
            Dim content_second As String = content_array(i).Substring(2).ToString()
            ' Only the last subfield loses a trailing full stop; earlier subfields keep theirs, so
            ' |aSmith.|dJr. keeps the first full stop and drops the second.
            If i = content_array.Length - 1 Then
                If content_array(i).Substring(content_array(i).Length - 1, 1).ToString() = "." Then
                    corrected_content = corrected_content & SubfieldCode & content_array(i).Substring(0, 1).ToString() & content_first & content_second.Substring(0, content_second.Length - 1).ToString()
                Else
                    corrected_content = corrected_content & SubfieldCode & content_array(i).Substring(0, 1).ToString() & content_first & content_second
                End If
            Else
                corrected_content = corrected_content & SubfieldCode & content_array(i).Substring(0, 1).ToString() & content_first & content_second
            End If
        Next

        corrected_content = Trim(corrected_content)
        Return corrected_content
    End Function

End Class
