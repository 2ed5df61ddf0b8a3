' A dialog for finding an authority heading and choosing one to link, handing the choice back
' through ReturnAuth and ReturnAuthID. The constructor stores the type, tag and starting ID and
' fills the caption. Load builds the status icon tables, reads the subfield delimiter and shows
' the starting record through SearchByID. A search first rewrites the typed text into delimiter
' form (Convert_Content, Check_Format), then runs a prefix or exact query, and Bind_Result fills
' the grid; with no match a new record can be generated and shown by its ID. strSQL and dt are
' shared scratch state, and the icon tables must be filled by Load before any row is bound.
Imports BelsaVik.Database

Public Class AuthFrmLink

    ''' <summary>
    ''' Creates a new authority record when a search finds nothing, in Bind_Result and
    ''' tsbNewCate_Click; the string it returns is passed straight to SearchByID as the new record's
    ''' ID.
    ''' </summary>
    Dim FCGAR As FcGenerateAuthRec = New FcGenerateAuthRec
    ''' <summary>
    ''' strSQL and dt are reused by almost every method, and each query overwrites both, so neither
    ''' holds a value beyond the method that last set it.
    ''' </summary>
    Dim strSQL As String = ""
    Dim dt As DataTable
    Dim AuthType As String
    Dim AuthTag As String
    Dim BibTag As String
    Dim AuthorityID As String
    ''' <summary>
    ''' Only "th" and "en" add grid rows in SearchByID and Bind_Result; with any other value a
    ''' search shows nothing. The value is fixed here, so the English type names are the ones shown.
    ''' </summary>
    Dim Word_Lang As String = "en"
    Dim Alert_FillKeyword As String = "กรุณากรอกคำค้น"
    ''' <summary>
    ''' Each of these four tables holds one row whose authsymbol bitmap is set in Load. Grid rows
    ''' take their icon from Rows(0), so binding any row before Load has run throws.
    ''' </summary>
    Dim dt_pic_complete As DataTable = New DataTable
    Dim dt_pic_incomplete As DataTable = New DataTable
    Dim dt_pic_merge As DataTable = New DataTable
    Dim dt_pic_delete As DataTable = New DataTable
    ''' <summary>
    ''' Delimiter read from lib_parameter in Load; Check_Format and Convert_Content split on it and
    ''' prefix every subfield with it.
    ''' </summary>
    Dim Subfieldcode As String
    ''' <summary>
    ''' The pending choice. SearchByID, a plain cell click and a double click set both fields, and
    ''' the two properties read them.
    ''' </summary>
    Dim Return_Auth_Data As String
    Dim Return_Auth_ID As String
    ''' <summary>
    ''' These two strings are joined around the searched text to form the question asked before a
    ''' new record is created.
    ''' </summary>
    Dim Alert_Create_Seealso1 As String = "ไม่มีระเบียน "
    Dim Alert_Create_Seealso2 As String = " คุณต้องการบันทึกรายการดังกล่าวเป็นระเบียนใหม่เพื่อเชื่อมโยงใช่หรือไม่"

    Public Sub New(ByVal type_id As String, ByVal auth_tag As String, ByVal bib_tag As String, ByVal auth_id As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AuthType = type_id
        AuthTag = auth_tag
        BibTag = bib_tag
        AuthorityID = auth_id
        ' This runs inside the constructor, before Load, so AuthType and AuthTag must be assigned
        ' above it and the database must already be reachable.
        Call ShowSearchInfo()
    End Sub

    ''' <summary>
    ''' Returns "" for a missing or blank choice; otherwise it returns the trimmed text with one
    ''' trailing period. "Smith, John." loses its period and gets it back, and "Smith, John" gains
    ''' one, so both give "Smith, John.".
    ''' </summary>
    Public ReadOnly Property ReturnAuth() As String
        Get
            If Return_Auth_Data Is Nothing OrElse Return_Auth_Data.Trim.Length = 0 Then
                Return ""
            Else
                If Return_Auth_Data.Substring(Return_Auth_Data.Length - 1, 1).ToString = "." Then
                    ' The stripped text is written back to the field, so after a read the stored
                    ' value has no trailing period, although each later read still returns the
                    ' same text.
                    Return_Auth_Data = Return_Auth_Data.Substring(0, Return_Auth_Data.Length - 1).ToString
                    Return Trim(Return_Auth_Data) & "."
                Else
                    Return Trim(Return_Auth_Data) & "."
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property ReturnAuthID() As String
        Get
            ' Holds whatever ID was last set. Load sets it through SearchByID, so it carries the
            ' starting record until the user picks another.
            Return Return_Auth_ID
        End Get
    End Property

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal, e.g. O'Brien
    ''' becomes O''Brien; Nothing becomes "".
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Shows one record by ID. It copies the record's catalog heading into the search box, adds a
    ''' single grid row and makes that record the pending choice. Load calls it with the starting
    ''' ID, and the create paths call it with the newly generated ID.
    ''' </summary>
    Sub SearchByID(ByVal auth_id As String)
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL &= " where authid = '" & SqlText(auth_id) & "' "
        strSQL &= " and a.TYPEID = b.TYPEID"
        strSQL &= " order by substr(AUTHVIEWCATALOG,100) ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        ' Row 0 is read with no count check, so an ID that matches no record throws here.
        txtSearchAuth.Text = dt.Rows(0).Item("AUTHVIEWCATALOG").ToString

        Dim numrec As Integer = 1
        Dim statusauth As String = "Not completed"
        ' status_rec stays "" here, so this row shows no "Ref" marker, unlike rows from
        ' Bind_Result. Its hidden see and see-also status cells are still filled, though, so a
        ' click on column 6 can still expand it.
        Dim status_rec As String = ""
        Select Case Word_Lang
            Case "th"
                ' AUTHSTATUS "0" to "3" selects both the status word and the icon table; any other
                ' value adds no row.
                Select Case dt.Rows(0).Item("AUTHSTATUS").ToString
                    Case "0"
                        statusauth = "deleted"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "1"
                        statusauth = "incompleted"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "2"
                        statusauth = "completed"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "3"
                        statusauth = "merged"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMETHAI").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                End Select
            Case "en"
                Select Case dt.Rows(0).Item("AUTHSTATUS").ToString
                    Case "0"
                        statusauth = "deleted"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "1"
                        statusauth = "incompleted"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "2"
                        statusauth = "completed"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                    Case "3"
                        statusauth = "merged"
                        dgvSearchAuth.Rows.Add(numrec.ToString, dt.Rows(0).Item("TYPENAMEENG").ToString, dt.Rows(0).Item("AUTHTAG").ToString, dt.Rows(0).Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dt.Rows(0).Item("SEARCHRESULT").ToString, status_rec, statusauth, dt.Rows(0).Item("SEESTATUS").ToString, dt.Rows(0).Item("SEEID").ToString, dt.Rows(0).Item("SEEALSOSTATUS").ToString, dt.Rows(0).Item("AUTHVIEWCATALOG").ToString)
                End Select
        End Select

        dgvSearchAuth.CurrentRow.Selected = True

        ' Setting the choice here means pressing OK without clicking a row returns the record just
        ' shown.
        Return_Auth_Data = txtSearchAuth.Text
        Return_Auth_ID = auth_id
    End Sub

    ''' <summary>
    ''' Builds the group box caption as "type name : tag detail", e.g. "X : Y". It uses the Thai
    ''' columns whatever Word_Lang holds, and both lookups read row 0, so an unknown AuthType or
    ''' AuthTag throws.
    ''' </summary>
    Public Sub ShowSearchInfo()

        Dim tmp As String = ""
        strSQL = "select TYPENAMETHAI, TYPENAMEENG"
        strSQL &= " from LIB_AUTHTYPE"
        strSQL &= " where TYPEID = '" & SqlText(AuthType) & "'"
        strSQL &= " order by TYPEID ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        tmp = dt.Rows(0).Item("TYPENAMETHAI").ToString

        strSQL = "select TAGDETAILTHAI, TAGDETAILENG"
        strSQL &= " from LIB_AUTHLINKTYPE"
        strSQL &= " where TYPEID = '" & SqlText(AuthType) & "'"
        strSQL &= " and TAGID = '" & SqlText(AuthTag) & "'"
        strSQL &= " order by TAGID ASC"

        Dim db1 As New DbExecute
        dt = db1.GetRows(strSQL)

        tmp = tmp & " : " & dt.Rows(0).Item("TAGDETAILTHAI").ToString
        GrpSearchDetail.Text = tmp
    End Sub

    ''' <summary>
    ''' Normalises delimiter-form text. Every subfield becomes delimiter, code letter, then content
    ''' with its first character uppercased, and a trailing period is removed from the last subfield
    ''' only. With D as the delimiter, "|asmith, john." splits into "" and "asmith, john.", and the
    ''' result is "DaSmith, john".
    ''' </summary>
    Private Function Check_Format(ByVal check_auth_content As String) As String

        Dim sub_values As String() = {}
        ' The three marks "|", "\" and "$" are all mapped to the delimiter before the split. "^"
        ' is not among them; Convert_Content's plain-text branch replaces it before calling here.
        check_auth_content = check_auth_content.Replace("|", Subfieldcode).ToString.Replace("\", Subfieldcode).ToString.Replace("$", Subfieldcode).ToString
        sub_values = check_auth_content.Split(Subfieldcode)
        Dim cc As String = ""
        ' The loop starts at 1 to drop any text before the first delimiter. Pieces shorter than
        ' two characters, the code letter and one more, are skipped.
        For i As Integer = 1 To sub_values.Length - 1
            If sub_values(i).Length < 2 Then Continue For
            Dim start_subfield As String = sub_values(i).Substring(1, 1).ToUpper.ToString
            Dim sub_content As String = sub_values(i).Substring(2).ToString
            If i = sub_values.Length - 1 Then
                If sub_values(i).Substring(sub_values(i).Length - 1, 1).ToString = "." Then
                    cc &= Subfieldcode & sub_values(i).Substring(0, 1).ToString & start_subfield & sub_content.Substring(0, sub_content.Length - 1).ToString
                Else
                    cc &= Subfieldcode & sub_values(i).Substring(0, 1).ToString & start_subfield & sub_content
                End If
            Else
                cc &= Subfieldcode & sub_values(i).Substring(0, 1).ToString & start_subfield & sub_content
            End If
        Next
        cc = Trim(cc)
        Return cc

    End Function

    ''' <summary>
    ''' Rewrites the search box in place into the delimiter form that the queries compare against
    ''' the stored catalog headings. Later code reads the text box, not a return value.
    ''' </summary>
    Private Sub Convert_Content()
        txtSearchAuth.Text = Trim(txtSearchAuth.Text)
        ' Exit Sub leaves only this method. Search_Auth still goes on to query after the
        ' warning.
        If txtSearchAuth.Text = "" Then
            MessageBox.Show(Alert_FillKeyword, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim check_value As String = ""
        Dim check_char As String = ""
        If Not txtSearchAuth.Text.Length = 0 Then
            Select Case txtSearchAuth.Text.Substring(0, 1)
                ' Text that already starts with the delimiter only needs normalising. Because this
                ' case is tested first, it takes precedence if the delimiter equals one of the
                ' marks in the next case.
                Case Subfieldcode
                    check_value = Check_Format(txtSearchAuth.Text)
                    txtSearchAuth.Text = check_value
                ' A leading delimiter other than Subfieldcode is replaced. Character 1 is kept as
                ' the code letter and character 2 is uppercased, so "|acats" becomes Subfieldcode
                ' & "aCats". Later delimiters and a trailing period stay as typed. Text shorter
                ' than three characters holds no heading, so it is cleared with a warning.
                Case "$", "|", "\", "^"
                    If txtSearchAuth.Text.Length < 3 Then
                        MessageBox.Show(Alert_FillKeyword, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtSearchAuth.Text = ""
                        Exit Sub
                    End If
                    check_char = txtSearchAuth.Text.Substring(2, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(3).ToString
                    check_value = Subfieldcode & txtSearchAuth.Text.Substring(1, 1).ToString & check_char
                    txtSearchAuth.Text = check_value
                ' Plain text becomes subfield "a". For example, "smith, john." becomes D &
                ' "aSmith, john.", every typed delimiter mark is mapped to D, and Check_Format
                ' then removes the final period.
                Case Else
                    check_char = txtSearchAuth.Text.Substring(0, 1).ToUpper.ToString & txtSearchAuth.Text.Substring(1).ToString
                    check_value = Subfieldcode & "a" & check_char
                    check_value = check_value.Replace("$", Subfieldcode).ToString
                    check_value = check_value.Replace("|", Subfieldcode).ToString
                    check_value = check_value.Replace("\", Subfieldcode).ToString
                    check_value = check_value.Replace("^", Subfieldcode).ToString
                    check_value = Check_Format(check_value)
                    txtSearchAuth.Text = check_value
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Prefix search. Both the column and the value are lowercased with spaces removed, so
    ''' "DaSmith, John" is matched as LIKE 'dasmith,john%'. AuthType "0" searches every type;
    ''' otherwise the type is fixed, and AuthTag "0" allows any tag, while any other value also
    ''' fixes the tag.
    ''' </summary>
    Private Function Gen_Search_SQL() As String
        Dim search_value As String = txtSearchAuth.Text
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL &= " where "
        Select Case AuthType
            Case "0"
                ' In this branch the WHERE clause begins with the LIKE condition itself, so the
                ' join condition added below still forms a valid "and" clause.
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) like '" & SqlText(search_value.ToLower.Replace(" ", "")) & "%'" 'AUTHVIEWCATALOG
            Case Else
                strSQL &= " a.TYPEID = '" & SqlText(AuthType) & "'"
                Select Case AuthTag
                    Case "0"
                        strSQL &= " and lower(replace(AUTHVIEWCATALOG,' ','')) like '" & SqlText(search_value.ToLower.Replace(" ", "")) & "%'" 'AUTHVIEWCATALOG
                    Case Else
                        strSQL &= " and AUTHTAG = '" & SqlText(AuthTag) & "'"
                        strSQL &= " and lower(replace(AUTHVIEWCATALOG,' ','')) like '" & SqlText(search_value.ToLower.Replace(" ", "")) & "%'" 'AUTHVIEWCATALOG
                End Select
        End Select
        strSQL &= " and a.TYPEID = b.TYPEID"
        strSQL &= " order by substr(AUTHVIEWCATALOG,100) ASC"

        Return strSQL
    End Function

    ''' <summary>
    ''' Same filters as Gen_Search_SQL, but it needs equality of the lowercased, space-free heading
    ''' instead of a prefix match. It is used to check whether a heading already exists before one
    ''' is created.
    ''' </summary>
    Private Function Gen_Search_SQL_Exactly() As String
        Dim search_value As String = txtSearchAuth.Text
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL &= " where "
        Select Case AuthType
            Case "0"
                strSQL &= " lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(search_value.ToLower.Replace(" ", "")) & "'" 'AUTHVIEWCATALOG
            Case Else
                strSQL &= " a.TYPEID = '" & SqlText(AuthType) & "'"
                Select Case AuthTag
                    Case "0"
                        strSQL &= " and lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(search_value.ToLower.Replace(" ", "")) & "'" 'AUTHVIEWCATALOG
                    Case Else
                        strSQL &= " and AUTHTAG = '" & SqlText(AuthTag) & "'"
                        strSQL &= " and lower(replace(AUTHVIEWCATALOG,' ','')) = '" & SqlText(search_value.ToLower.Replace(" ", "")) & "'" 'AUTHVIEWCATALOG
                End Select
        End Select
        strSQL &= " and a.TYPEID = b.TYPEID"
        ' Sorts on the first 100 characters of the catalog heading.
        strSQL &= " order by substr(AUTHVIEWCATALOG,1,100) ASC"

        Return strSQL
    End Function

    ''' <summary>
    ''' Clears the grid, normalises the text, runs the prefix query and binds the result. If
    ''' Convert_Content left the box empty, the pattern is just '%', which matches every heading in
    ''' the type and tag filter.
    ''' </summary>
    Sub Search_Auth()
        dgvSearchAuth.Rows.Clear()

        Call Convert_Content()
        strSQL = Gen_Search_SQL()
        Dim db As DbExecute = New DbExecute
        dt = db.GetRows(strSQL)
        Call Bind_Result(dt)
    End Sub

    ''' <summary>
    ''' Adds one grid row per result, numbered from 1 in query order. With no result it offers to
    ''' create the searched heading as a new record.
    ''' </summary>
    Sub Bind_Result(ByVal dt As DataTable)

        Dim numrec As Integer = 1
        Dim statusauth As String = "Not completed"
        Dim status_rec As String = ""

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                status_rec = ""
                ' "Ref" marks a row that has see-also or see references; clicking that column (6)
                ' in CellClick inserts them below the row.
                If dr.Item("SEEALSOSTATUS").ToString = "1" Or dr.Item("SEESTATUS").ToString = "1" Or dr.Item("SEESTATUS").ToString = "2" Then
                    status_rec = "Ref"
                Else
                    status_rec = ""
                End If

                Select Case Word_Lang
                    Case "th"
                        Select Case dr.Item("AUTHSTATUS").ToString
                            Case "0"
                                statusauth = "deleted"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMETHAI").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                statusauth = "incompleted"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMETHAI").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                statusauth = "completed"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMETHAI").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                statusauth = "merged"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMETHAI").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                        End Select
                    Case "en"
                        Select Case dr.Item("AUTHSTATUS").ToString
                            Case "0"
                                statusauth = "deleted"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMEENG").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                statusauth = "incompleted"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMEENG").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                statusauth = "completed"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMEENG").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                statusauth = "merged"
                                dgvSearchAuth.Rows.Add(numrec.ToString, dr.Item("TYPENAMEENG").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), dr.Item("SEARCHRESULT").ToString, status_rec, statusauth, dr.Item("SEESTATUS").ToString, dr.Item("SEEID").ToString, dr.Item("SEEALSOSTATUS").ToString, dr.Item("AUTHVIEWCATALOG").ToString)
                        End Select
                End Select
                ' numrec advances for every result row, including one whose AUTHSTATUS matched no
                ' case and added nothing.
                numrec += 1
            Next
        Else
            ' Only OK creates a record; Cancel leaves the grid empty.
            Select Case MessageBox.Show(Alert_Create_Seealso1 & txtSearchAuth.Text & Alert_Create_Seealso2, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.OK
                    'ระบบจะเปลี่ยนรายการที่เลือกไว้เป็นระเบียนบัญญัติ
                    Dim k As String = FCGAR.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "1")
                    ' SearchByID adds rows without clearing, but the grid is empty here because
                    ' this branch runs only when there are zero results and both callers clear the
                    ' grid first.
                    Call SearchByID(k)
                Case Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub

    Private Sub tsbSearchCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchCate.Click
        Call Search_Auth()
    End Sub

    Private Sub txtSearchAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchAuth.KeyDown
        ' Enter in the search box runs the same prefix search as the toolbar button.
        If e.KeyCode = Keys.Return Then Call Search_Auth()
    End Sub

    ''' <summary>
    ''' Fills the four icon tables, loads the delimiter, then shows the starting record. SearchByID
    ''' reads the icon tables, so it must stay last.
    ''' </summary>
    Private Sub AuthFrmLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'เอาไว้เขียนใน code เพื่อให้รู้สถานะของระเบียนอำนาจ
        dt_pic_complete.Columns.Add("authid", GetType(String))
        dt_pic_complete.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_complete.Rows.Add("1")
        ' The table holds exactly the one row added above, so this loop sets the bitmap on that
        ' row alone. The same pattern repeats for the other three tables.
        For Each dr As DataRow In dt_pic_complete.Rows
            dr.Item("authsymbol") = My.Resources.auth_complete16x16
        Next

        dt_pic_incomplete.Columns.Add("authid", GetType(String))
        dt_pic_incomplete.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_incomplete.Rows.Add("1")
        For Each dr As DataRow In dt_pic_incomplete.Rows
            dr.Item("authsymbol") = My.Resources.auth_incomplete16x16
        Next

        dt_pic_merge.Columns.Add("authid", GetType(String))
        dt_pic_merge.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_merge.Rows.Add("1")
        For Each dr As DataRow In dt_pic_merge.Rows
            dr.Item("authsymbol") = My.Resources.auth_merged216x16
        Next

        dt_pic_delete.Columns.Add("authid", GetType(String))
        dt_pic_delete.Columns.Add("authsymbol", GetType(Bitmap))
        dt_pic_delete.Rows.Add("1")
        For Each dr As DataRow In dt_pic_delete.Rows
            dr.Item("authsymbol") = My.Resources.auth_delete16x16
        Next

        strSQL = "select value from lib_parameter where keyid = '2'"
        Dim db As DbExecute = New DbExecute
        ' Only the value column of the parameter row this query selects is read; Check_Format and
        ' Convert_Content depend on it.
        Subfieldcode = db.GetResult(strSQL)

        Call SearchByID(AuthorityID)
    End Sub

    ''' <summary>
    ''' Column 6 expands references, column 12 opens the record for editing, and any other column
    ''' makes the row the pending choice. A click on a header row (RowIndex -1) is ignored.
    ''' </summary>
    Private Sub dgvSearchAuth_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick
        Dim index As Integer
        Dim status As String = ""
        Dim db As DbExecute

        If e.RowIndex < 0 Then Exit Sub
        Select Case dgvSearchAuth.CurrentCell.ColumnIndex
            Case 6

                ' Every inserted row goes to index + 1, so each new row pushes earlier ones down.
                ' Query results A then B appear as B, A under the clicked row, and the last block
                ' inserted (UF) ends up nearest to it.
                index = dgvSearchAuth.CurrentRow.Index
                ' See-also references come from LIB_AUTHSEEALSO for the clicked ID. Each row shows
                ' its REFSYMBOL and then the OPAC heading, indented with spaces, and keeps its own
                ' ID and catalog heading so it can be chosen.
                If dgvSearchAuth.CurrentRow.Cells.Item("ColSeeAlsoStatus").Value.ToString = "1" Then ' ColAuthRelation
                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC as SEARCHRESULT, a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEEALSOSTATUS, c.REFID, c.REFSYMBOL"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b, (select AUTHID, REFID, REFSYMBOL from LIB_AUTHSEEALSO where AUTHID = '" & SqlText(dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString) & "')  c"
                    strSQL &= " where a.TYPEID = b.TYPEID"
                    strSQL &= " and a.AUTHID = c.REFID"

                    db = New DbExecute
                    dt = db.GetRows(strSQL)

                    status = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr.Item("AUTHSTATUS").ToString
                            Case "0"
                                status = "deleted"
                                ' Inserted rows leave their number and status cells empty, so
                                ' clicking column 6 on them expands nothing further.
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        " & dr.Item("REFSYMBOL").ToString & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                status = "incompleted"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        " & dr.Item("REFSYMBOL").ToString & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                status = "completed"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        " & dr.Item("REFSYMBOL").ToString & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                status = "merged"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        " & dr.Item("REFSYMBOL").ToString & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                        End Select

                    Next
                End If

                ' For status "1", the row's single target record, taken from ColSeeID, is inserted
                ' with the label "USE".
                If dgvSearchAuth.CurrentRow.Cells.Item("ColSeeStatus").Value.ToString = "1" Then
                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG as SEARCHRESULT, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC , a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
                    strSQL &= " where a.AUTHID = '" & SqlText(dgvSearchAuth.CurrentRow.Cells.Item("ColSeeID").Value.ToString) & "' "
                    strSQL &= " and a.TYPEID = b.TYPEID"
                    strSQL &= " order by AUTHVIEWOPAC ASC"

                    db = New DbExecute
                    dt = db.GetRows(strSQL)
                    status = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr.Item("AUTHSTATUS").ToString
                            Case "0"
                                status = "deleted"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        " & "USE" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                status = "incompleted"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        " & "USE" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                status = "completed"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        " & "USE" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                status = "merged"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        " & "USE" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                        End Select
                    Next
                End If

                ' For status "2", every record that VIEWSEE lists as NOTUSEID for this ID is
                ' inserted with the label "UF".
                If dgvSearchAuth.CurrentRow.Cells.Item("ColSeeStatus").Value.ToString = "2" Then
                    strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC as SEARCHRESULT, a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI as TYPENAME, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
                    strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
                    strSQL &= " where a.AUTHID in (select NOTUSEID from VIEWSEE where AUTHID = '" & SqlText(dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString) & "')"
                    strSQL &= " and a.TYPEID = b.TYPEID"
                    strSQL &= " order by AUTHVIEWOPAC ASC"

                    db = New DbExecute
                    dt = db.GetRows(strSQL)


                    status = ""
                    For Each dr As DataRow In dt.Rows
                        Select Case dr.Item("AUTHSTATUS").ToString
                            Case "0"
                                status = "deleted"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_delete.Rows(0).Item("authsymbol"), "        " & "UF" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "1"
                                status = "incompleted"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_incomplete.Rows(0).Item("authsymbol"), "        " & "UF" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "2"
                                status = "completed"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_complete.Rows(0).Item("authsymbol"), "        " & "UF" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                            Case "3"
                                status = "merged"
                                dgvSearchAuth.Rows.Insert(index + 1, "", dr.Item("TYPENAME").ToString, dr.Item("AUTHTAG").ToString, dr.Item("AUTHID").ToString, dt_pic_merge.Rows(0).Item("authsymbol"), "        " & "UF" & "     " & dr.Item("SEARCHRESULT").ToString, "", status, "", "", "", dr.Item("AUTHVIEWCATALOG").ToString)
                        End Select
                    Next
                End If
                ' The link text is cleared, and so are ColSeeStatus and ColSeeAlsoStatus, which
                ' the checks above read, so a second click adds nothing.
                dgvSearchAuth.CurrentRow.Cells.Item(6).Value = ""
                dgvSearchAuth.CurrentRow.Cells.Item("ColSeeStatus").Value = ""
                dgvSearchAuth.CurrentRow.Cells.Item("ColSeeAlsoStatus").Value = ""

            Case 12
                ' Opens the row's record in a worksheet in "edit" mode as a child of this form's
                ' MDI parent; the pending choice is not changed.
                Dim fmain As FrmWorksheet = New FrmWorksheet("edit", dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString, False)
                fmain.Text = "แก้ไขระเบียน : " & dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString
                fmain.TopLevel = False
                fmain.MdiParent = Me.ParentForm
                fmain.Show()
            Case Else
                ' ColRealContent holds the raw catalog heading, not the indented display text, so
                ' a chosen reference row returns a plain heading. Moving focus to OK lets Enter
                ' confirm the choice.
                Return_Auth_Data = dgvSearchAuth.CurrentRow.Cells.Item("ColRealContent").Value.ToString
                Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString
                btnOK.Select()
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult closes a form shown with ShowDialog, and the caller then reads
        ' ReturnAuth and ReturnAuthID.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Chooses the row and closes in one step, whatever column was double-clicked.
    ''' </summary>
    Private Sub dgvSearchAuth_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        Return_Auth_Data = dgvSearchAuth.CurrentRow.Cells.Item("ColRealContent").Value.ToString
        Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells.Item("ColAuthID").Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        ' The return properties keep whatever was last set, including the record Load showed, so
        ' only the dialog result distinguishes a cancel from a choice.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Create-if-missing. If an exact match exists, the matches are listed instead of creating a
    ''' duplicate. Otherwise a record is generated at once, without the confirmation Bind_Result
    ''' asks for, and then shown by its ID.
    ''' </summary>
    Private Sub tsbNewCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewCate.Click
        dgvSearchAuth.Rows.Clear()

        Call Convert_Content()
        If txtSearchAuth.Text = "" Then Exit Sub
        strSQL = Gen_Search_SQL_Exactly()
        Dim db As DbExecute = New DbExecute
        dt = db.GetRows(strSQL)
        ' Bind_Result is reached here only with rows, so its create prompt never appears on this
        ' path.
        If dt.Rows.Count > 0 Then
            Call Bind_Result(dt)
        Else

            Dim k As String = FCGAR.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "1")
            Call SearchByID(k)
        End If


    End Sub
End Class
