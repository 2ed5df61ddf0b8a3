' Maintains a per-record search index for tagged bibliographic fields in which character 31 comes
' before each one-character subfield code. addIdx reads the LIB_IPOLICY rules and the record's
' rows from LIB_SRLJTAGLIST, and turns each matching field into display, sort and keyword strings
' through the replaceText family and the subfield filters. It then hands those strings to
' addKeyword, which reuses or creates a heading row in LIB_IJ plus the type name and links it to
' the record in LIB_PJ plus the type name. removeIdx deletes a record's links and any heading left
' with none, and updateIdx runs removeIdx before addIdx. Call-number helpers build sortable keys
' for letter-first and digit-first call numbers and store them in LIB_ICALLNUMBER. Every query
' goes through DbExecute, and every method that queries overwrites the shared strSQL field.
Imports NORVILORLib
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports FENVAVEL.InputEditor
Public Class SRLIndex
    ''' <summary>
    ''' First part of every warning code this class shows, in the form ModuleID.formID.method.step;
    ''' with the default of 5, a failed constructor load shows 5.0.1.1.
    ''' </summary>
    Private ModuleID As Integer
    ''' <summary>
    ''' Second part of every warning code; it is fixed at 0.
    ''' </summary>
    Private Const formID As Integer = 0
    ''' <summary>
    ''' strSQL is scratch text shared by all query methods, and helpers such as findIIndexID
    ''' overwrite it, so a caller must build its own statement only after those helper calls return.
    ''' JmarcID holds the record id most recently passed to addIdx or removeIdx.
    ''' </summary>
    Private strSQL, JmarcID As String
    ''' <summary>
    ''' Rebuilt on every call to cut from the configured subfield code.
    ''' </summary>
    Private regx As Regex
    ''' <summary>
    ''' Turns on the leading-article strip for tag 246 in addIdx; it starts as True and nothing in
    ''' this class changes it.
    ''' </summary>
    Private isSAC As Boolean = True

    ''' <summary>
    ''' Policy rows (TYPE, TAGID, INDICATOR1, INDICATOR2) loaded once by the constructor and read by
    ''' isIndex, getIndexType and cut; it stays Nothing when the load fails.
    ''' </summary>
    Private dtIndex As DataTable

    ''' <summary>
    ''' Loads the policy table once per instance, so the tag lookups need no further queries;
    ''' ModuleID changes only the first number of the warning codes, not which rows are read.
    ''' </summary>
    Public Sub New(Optional ModuleID As Integer = 5)
        Me.ModuleID = ModuleID

        strSQL = "SELECT TYPE, TAGID, INDICATOR1, INDICATOR2"
        strSQL &= " FROM LIB_IPOLICY"
        strSQL &= " ORDER BY TAGID"
        Dim conn As New DbExecute
        dtIndex = conn.GetRows(strSQL)
        ' GetRows returns Nothing on failure and the error text comes from GetError; a warning is
        ' shown only when that text is not empty.
        If dtIndex Is Nothing Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 1, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' For every tag row of the record whose TAGID appears in the policy, each policy row for that
    ''' tag whose TYPE is SUBJECT, TITLE, AUTHOR or KEYWORD yields one heading for addKeyword, and
    ''' tag 505 yields one heading per t subfield. Existing postings are not removed here;
    ''' addKeyword skips a heading that is already linked to the record, so updateIdx is the way to
    ''' replace stale entries.
    ''' </summary>
    Public Sub addIdx(setBibID As String)
        Me.JmarcID = setBibID

        Dim ds As New DataSet
        'Policy
        Dim dt As DataTable
        Dim i, j As Integer
        Dim subfield, indsub1, indsub2, ind1, ind2, phrasesort, numbersort, phrasedisplay, keyword As String

        Dim conn As New DbExecute
        ' The policy is reloaded here with DISPLAY and SUBFIELD, which dtIndex lacks, and staged
        ' in one DataSet under the names Policy, TagID and Jmarc.
        strSQL = "SELECT TYPE, TAGID, INDICATOR1, INDICATOR2, DISPLAY, SUBFIELD"
        strSQL &= " FROM LIB_IPOLICY"
        strSQL &= " ORDER BY TAGID"
        dt = conn.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        dt.TableName = "Policy"
        ds.Tables.Add(dt.Copy)
        'TagID
        strSQL = "SELECT DISTINCT(TAGID) TAGID"
        strSQL &= " FROM LIB_IPOLICY"
        strSQL &= " ORDER BY TAGID"
        ' The distinct tag list is used only to build the OR list of the record query below.
        dt = conn.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "2") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        dt.TableName = "TagID"
        ds.Tables.Add(dt.Copy)
        'Jmarc
        strSQL = "SELECT SUBFIELD, TAGID, INDICATOR1, INDICATOR2"
        strSQL &= " FROM LIB_SRLJTAGLIST"
        ' Builds WHERE (JMARCID LIKE id) AND (TAGID = 't1' OR TAGID = 't2' ...), doubling single
        ' quotes in each value so that it stays one SQL literal.
        strSQL &= " WHERE(JMARCID LIKE '" & Replace(JmarcID, "'", "''") & "') AND (TAGID = "
        For i = 0 To ds.Tables("TagID").Rows.Count - 1
            strSQL &= "'" & Replace(ds.Tables("TagID").Rows(i)("TAGID").ToString, "'", "''") & "' OR TAGID = "
        Next
        ' Drops the last 11 characters of the trailing ' OR TAGID = ', which leaves one space;
        ' with tags 245 and 650 the clause ends (TAGID = '245' OR TAGID = '650' ).
        strSQL = Mid$(strSQL, 1, Len(strSQL) - 11)
        strSQL &= ")"

        dt = conn.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "3") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        dt.TableName = "Jmarc"
        ds.Tables.Add(dt.Copy)
        ' Pairs every record tag row with every policy row of the same tag, so a tag listed under
        ' several types is indexed once per type.
        For i = 0 To ds.Tables("Jmarc").Rows.Count - 1
            For j = 0 To ds.Tables("Policy").Rows.Count - 1
                If ds.Tables("Policy").Rows(j)("TAGID").ToString = ds.Tables("Jmarc").Rows(i)("TAGID").ToString Then
                    'ถ้าตรงกัน
                    Select Case ds.Tables("Policy").Rows(j)("TYPE").ToString
                        ' Any other TYPE value falls through, and the pair is not indexed.
                        Case "SUBJECT", "TITLE", "AUTHOR", "KEYWORD"
                            'ทำการดึงข้อมูล
                            'SET KEYFIORD
                            subfield = ds.Tables("Jmarc").Rows(i)("SUBFIELD").ToString
                            ' The four strings are reset for each pair, so values from the
                            ' previous pair never reach addKeyword.
                            phrasesort = ""
                            numbersort = ""
                            phrasedisplay = ""
                            keyword = ""

                            ' Tag 505 is handled piece by piece: the field is split at character
                            ' 31, and only pieces whose code is t, in either case, become
                            ' headings, each used as display text, lowercased keyword and sort
                            ' text.
                            If ds.Tables("Policy").Rows(j)("TAGID").ToString Like "505" Then
                                Dim sep As Regex = New Regex(Chr(31))
                                Dim result() As String
                                Dim x As String


                                result = sep.Split(subfield)

                                For Each x In result
                                    If x <> "" Then
                                        If InStr(x.Substring(0, 1), "t", CompareMethod.Text) = 1 Then
                                            ' The delimiter is put back so that replaceText turns
                                            ' the code into a space and trims it; a Cuttext of 0
                                            ' cuts nothing but still strips trailing punctuation.
                                            x = replaceText(Chr(31) & x, "0")

                                            phrasesort = LCase(x)
                                            ' Order matters here: spritNumber reads the leading
                                            ' number before spritNonNumber removes it, so '1984
                                            ' stories' gives numbersort 1984 and phrasesort
                                            ' 'stories'.
                                            numbersort = spritNumber(phrasesort)
                                            phrasesort = spritNonNumber(phrasesort)
                                            phrasedisplay = x
                                            keyword = LCase(x)
                                            If keyword <> "" Then
                                                addKeyword(ds.Tables("Policy").Rows(j)("TYPE").ToString, numbersort, phrasesort, phrasedisplay, keyword, ds.Tables("Policy").Rows(j)("TAGID").ToString, JmarcID)
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                ' DISPLAY starts with a mode letter, and its subfield codes begin
                                ' at the third character. A keeps the whole field, R drops the
                                ' listed codes and K keeps only them. For DISPLAY 'K:ab',
                                ' getSubfield is 'ab', and any other first letter leaves the field
                                ' unchanged.
                                Dim getSubfield As String = Mid$(ds.Tables("Policy").Rows(j)("DISPLAY").ToString, 3)
                                Select Case Mid$(ds.Tables("Policy").Rows(j)("DISPLAY").ToString, 1, 1)
                                    Case "A"
                                    Case "R"
                                        subfield = removeSubfield(subfield, getSubfield)
                                    Case "K"
                                        subfield = keepSubfield(subfield, getSubfield)
                                End Select


                                ' SUBJECT headings use replaceTextSubject, so v, x, y and z
                                ' subdivisions show as ' -- '; the other types join their
                                ' subfields with spaces.
                                If ds.Tables("Policy").Rows(j)("TYPE").ToString = "SUBJECT" Then
                                    phrasedisplay = replaceTextSubject(subfield, "0")
                                Else
                                    phrasedisplay = replaceText(subfield, "0")
                                End If

                                ' If the policy flags INDICATOR1 with 1 (or, failing that,
                                ' INDICATOR2), the record's matching indicator is the number of
                                ' leading characters dropped from the sort text. For 'The cat.'
                                ' with indicator 4, Right keeps 'cat.', the period is stripped,
                                ' and the sort text is 'cat'. A blank or '#' indicator cuts
                                ' nothing.
                                If ds.Tables("Policy").Rows(j)("INDICATOR1").ToString Like "1" Then
                                    If ds.Tables("Policy").Rows(j)("TYPE").ToString = "SUBJECT" Then
                                        phrasesort = LCase(replaceTextSubject(subfield, ds.Tables("Jmarc").Rows(i)("INDICATOR1").ToString))
                                    Else
                                        phrasesort = LCase(replaceText(subfield, ds.Tables("Jmarc").Rows(i)("INDICATOR1").ToString))
                                    End If
                                Else
                                    phrasesort = ""
                                    If ds.Tables("Policy").Rows(j)("INDICATOR2").ToString Like "1" Then
                                        If ds.Tables("Policy").Rows(j)("TYPE").ToString = "SUBJECT" Then
                                            phrasesort = LCase(replaceTextSubject(subfield, ds.Tables("Jmarc").Rows(i)("INDICATOR2").ToString))
                                        Else
                                            phrasesort = LCase(replaceText(subfield, ds.Tables("Jmarc").Rows(i)("INDICATOR2").ToString))
                                        End If
                                    Else
                                        ' With neither indicator flagged, only a trailing period
                                        ' is removed from the sort text.
                                        If ds.Tables("Policy").Rows(j)("TYPE").ToString = "SUBJECT" Then
                                            phrasesort = LCase(replaceTextSubject(subfield, ""))
                                        Else
                                            phrasesort = LCase(replaceText(subfield, ""))
                                        End If
                                    End If
                                End If


                                ' Commas are removed before the split, so '1,000 years' gives
                                ' numbersort 1000 and phrasesort 'years'; a leading 0 does not
                                ' count as a number, so '007 x' stays whole in phrasesort.
                                numbersort = spritNumber(phrasesort)
                                phrasesort = spritNonNumber(phrasesort)

                                keyword = ""
                                ' For types other than SUBJECT, the keyword keeps only the
                                ' subfields named in the policy SUBFIELD column (a comma-separated
                                ' list, or All) through SplitRegex; subject keywords use the whole
                                ' field.
                                If ds.Tables("Policy").Rows(j)("TYPE").ToString = "SUBJECT" Then
                                    keyword = LCase(replaceTextSubject(subfield, "0"))
                                Else
                                    keyword = LCase(replaceText(SplitRegex(subfield, ds.Tables("Policy").Rows(j)("SUBFIELD").ToString), "0"))
                                End If

                                ' Drops a leading a, an or the from the tag 246 keyword and sort
                                ' text, so 'the great gatsby' becomes 'great gatsby'.
                                If isSAC And ds.Tables("Policy").Rows(j)("TAGID").ToString Like "246" Then
                                    keyword = SpritArticle(keyword)
                                    phrasesort = SpritArticle(phrasesort)
                                End If

                                ' A blank keyword adds no heading. Commas become spaces and one
                                ' pass collapses double spaces, so a run of three spaces still
                                ' leaves two.
                                If Trim(keyword) <> "" Then
                                    keyword = keyword.Replace(",", " ")
                                    keyword = keyword.Replace("  ", " ")

                                    ' Tag 490 is indexed only when the record's first indicator is
                                    ' 1; every other tag is indexed whenever its keyword is not
                                    ' blank.
                                    If ds.Tables("Policy").Rows(j)("TAGID").ToString Like "490" Then
                                        If ds.Tables("Jmarc").Rows(i)("INDICATOR1").ToString = "1" Then
                                            addKeyword(ds.Tables("Policy").Rows(j)("TYPE").ToString, numbersort, phrasesort, phrasedisplay, keyword, ds.Tables("Policy").Rows(j)("TAGID").ToString, JmarcID)
                                        End If
                                    Else
                                        addKeyword(ds.Tables("Policy").Rows(j)("TYPE").ToString, numbersort, phrasesort, phrasedisplay, keyword, ds.Tables("Policy").Rows(j)("TAGID").ToString, JmarcID)
                                    End If
                                End If
                            End If
                    End Select
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Removes one record's entries from the TITLE, AUTHOR and SUBJECT index tables only, so other
    ''' types such as KEYWORD are not visited. For each type, the heading ids are read before the
    ''' posting delete and the counts are taken after it, so a heading is deleted only when no other
    ''' record still links to it.
    ''' </summary>
    Public Sub removeIdx(setBibID As String)
        Dim dt As DataTable
        Dim conn As New BelsaVik.Database.DbExecute
        Me.JmarcID = setBibID

        Dim i As Integer
        Dim indexID, strIdxNum As String

        ' The array has six slots, but only the first three are filled and looped over.
        Dim tbIndex(5) As String : Dim j As Integer
        tbIndex(0) = "TITLE"
        tbIndex(1) = "AUTHOR"
        tbIndex(2) = "SUBJECT"

        For j = 0 To 2
            Dim postID As Integer
            Dim ds As New DataSet

            'Posting
            strSQL = "SELECT INDEXID FROM LIB_PJ" & tbIndex(j) & " WHERE(JmarcID LIKE '" & Replace(JmarcID, "'", "''") & "')"
            ' A failed read ends the loop with Exit For, so the types after it keep their
            ' postings.
            dt = conn.GetRows(strSQL)
            If dt Is Nothing Then
                Dim strError As String = conn.GetError
                If strError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 3, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit For
                End If
            End If
            dt.TableName = "Posting"
            ds.Tables.Add(dt.Copy)
            strSQL = "DELETE FROM LIB_PJ" & tbIndex(j) & " WHERE(JmarcID LIKE '" & Replace(JmarcID, "'", "''") & "')"
            conn.Execute(strSQL)

            For i = 0 To ds.Tables("Posting").Rows.Count - 1
                indexID = ds.Tables("Posting").Rows(i)("INDEXID").ToString
                ' Counts the postings that still use this heading; INDEXID goes in unquoted
                ' because it was read back from the same column.
                strSQL = "SELECT COUNT(*) AS INDEXNUMBER FROM LIB_PJ" & tbIndex(j)
                strSQL &= " WHERE(INDEXID = " & indexID & ")"

                strIdxNum = conn.GetResult(strSQL)
                If strIdxNum = "" Then
                    Dim strError As String = conn.GetError
                    If strError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 3, "2") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                End If
                ' The count text converts implicitly to Integer. A heading listed twice for the
                ' record is checked twice, and the second delete finds no row.
                postID = strIdxNum

                If postID = 0 Then
                    strSQL = "DELETE FROM LIB_IJ" & tbIndex(j) & " WHERE(INDEXID = '" & indexID & "')"
                    conn.Execute(strSQL)
                End If
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Removing before adding leaves exactly the headings the record now yields; the reverse order
    ''' would delete the postings just added.
    ''' </summary>
    Public Sub updateIdx(setBibID As String)
        Me.removeIdx(setBibID)
        Me.addIdx(setBibID)
    End Sub

    ''' <summary>
    ''' Names that getIndexType parses from the policy TYPE text; the text must match a name
    ''' exactly, including its case.
    ''' </summary>
    Public Enum IdxType
        AUTHOR
        TITLE
        SUBJECT
        ISBN
        CALLNO
    End Enum

    ''' <summary>
    ''' Returns True at the first dtIndex row with the tag; with no match the function ends without
    ''' a Return and yields False, the Boolean default.
    ''' </summary>
    Private Function isIndex(ByVal tag As String) As Boolean
        For Each row As DataRow In dtIndex.Rows
            If row("TAGID").ToString = tag Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the TYPE of the first matching policy row as an IdxType. With no match it yields the
    ''' default value AUTHOR, and Enum.Parse throws ArgumentException for TYPE text that is not one
    ''' of the enum names.
    ''' </summary>
    Private Function getIndexType(ByVal tag As String) As IdxType
        For Each row As DataRow In dtIndex.Rows
            If row("TAGID").ToString = tag Then
                Return [Enum].Parse(GetType(IdxType), row("TYPE").ToString)
            End If
        Next
    End Function

    ''' <summary>
    ''' Strips every subfield code (the configured code character plus a digit or lowercase letter)
    ''' from pData. Then, for each policy row of pTag whose indicator flag is 1, it drops as many
    ''' leading characters as the matching indicator argument gives as a number. Once the codes are
    ''' removed, 'The cat' with pInd1 '4' becomes 'cat', and two matching rows cut twice.
    ''' </summary>
    Private Function cut(ByVal pTag As String, ByVal pInd1 As String, ByVal pInd2 As String, ByVal pData As String) As String
        ' The code character is preceded by a backslash so that a regex metacharacter such as $ is
        ' matched literally.
        regx = New Regex("\" & LibConfig.SubfieldCode & "[0-9a-z]")
        cut = regx.Replace(pData, "")

        With dtIndex
            For Each row As DataRow In .Rows
                If row("TAGID").ToString = pTag Then
                    If row("INDICATOR1").ToString = "1" Then cut = cut.Substring(pInd1)
                    If row("INDICATOR2").ToString = "1" Then cut = cut.Substring(pInd2)
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Turns a raw field into plain text: code a is deleted, the other listed codes become spaces,
    ''' leftover delimiters and character 30 are removed, and the result is trimmed. Cuttext is the
    ''' number of leading characters to drop, with '#' ignored. A blank Cuttext strips only a final
    ''' period, while a numeric one also strips trailing '.', '/', ',' and '--' in two passes.
    ''' </summary>
    Private Function replaceText(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")
        ' Code a becomes nothing rather than a space because it normally opens the field. Codes
        ' not listed here, such as u or 3, keep their code letter in the text, because only the
        ' bare delimiter is removed further down.
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "a", ""), _
                Chr(31) & "b", " "), Chr(31) & "c", " "), Chr(31) & "d", " "), Chr(31) & "e", " "), Chr(31) & "f", " "), Chr(31) & "g", " "), Chr(31) & "h", " "), Chr(31) & "i", " "), _
                Chr(31) & "j", " "), Chr(31) & "k", " "), Chr(31) & "l", " "), Chr(31) & "m", " "), Chr(31) & "n", " "), Chr(31) & "o", " "), Chr(31) & "p", " "), Chr(31) & "q", " "), _
                Chr(31) & "r", " "), Chr(31) & "s", " "), Chr(31) & "t", " "), Chr(31) & "2", " "), Chr(31) & "6", " "), Chr(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(strInput, Chr(31) & "v", " "), Chr(31) & "x", " "), Chr(31) & "y", " "), Chr(31) & "z", " ")

        strInput = Replace(strInput, Chr(30), "")
        strInput = Replace(strInput, Chr(31), "")
        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        ' Text that is empty after cleaning is returned as an empty string.
        If Trim(strInput).Length <> 0 Then
            If Trim(Cuttext) = "" Then
                If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                strInput = Replace(strInput, "  ", " ")
                Return Trim(strInput)
            Else
                Try
                    ' A non-numeric Cuttext throws in CInt before anything changes, and a count
                    ' larger than the text makes Right throw. Either exception is caught, and the
                    ' text comes back without punctuation stripping; zero or negative counts cut
                    ' nothing.
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If

                    ' Each check pairs LastIndexOf with a length test because And evaluates both
                    ' sides. On an empty string LastIndexOf gives -1, which equals Length - 1, and
                    ' the Length > 0 test stops the Remove; the '--' check uses Length > 1 for the
                    ' same reason.
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)


                    ' The second pass catches punctuation that the first pass exposed: 'Title/,.'
                    ' loses '.' and ',' in pass one, leaving 'Title/', and pass two removes the
                    ' '/'.
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)
                Catch ex As Exception
                End Try
                strInput = Replace(strInput, "  ", " ")
                strInput = Trim(strInput)
                Return Trim(strInput)
            End If
        Else
            strInput = Replace(strInput, "  ", " ")
            strInput = Trim(strInput)
            Return strInput
        End If
    End Function

    ''' <summary>
    ''' Same steps as replaceText, except that v, x, y and z become ' -- ' and no step removes
    ''' leftover delimiters. With | standing for character 31, '|aHistory|zThailand|y20th century.'
    ''' with Cuttext 0 gives 'History -- Thailand -- 20th century'.
    ''' </summary>
    Private Function replaceTextSubject(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "a", ""), _
                Chr(31) & "b", " "), Chr(31) & "c", " "), Chr(31) & "d", " "), Chr(31) & "e", " "), Chr(31) & "f", " "), Chr(31) & "g", " "), Chr(31) & "h", " "), Chr(31) & "i", " "), _
                Chr(31) & "j", " "), Chr(31) & "k", " "), Chr(31) & "l", " "), Chr(31) & "m", " "), Chr(31) & "n", " "), Chr(31) & "o", " "), Chr(31) & "p", " "), Chr(31) & "q", " "), _
                Chr(31) & "r", " "), Chr(31) & "s", " "), Chr(31) & "t", " "), Chr(31) & "2", " "), Chr(31) & "6", " "), Chr(31) & "8", " ")
        ' A subdivision code with nothing after it leaves a trailing '--' once the text is
        ' trimmed, and the numeric-Cuttext branch strips it; 'History --' becomes 'History'.
        strInput = Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "v", " -- "), Chr(31) & "x", " -- "), Chr(31) & "y", " -- "), Chr(31) & "z", " -- "), Chr(30), "")
        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        If Trim(strInput).Length <> 0 Then
            ' With a blank Cuttext only a final period is removed, so trailing '--', '/' or ','
            ' are kept.
            If Trim(Cuttext) = "" Then
                If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                Return Trim(strInput)
            Else
                Try
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)
                Catch ex As Exception
                End Try
                strInput = Replace(strInput, "  ", " ")
                strInput = Trim(strInput)
                Return Trim(strInput)
            End If
        Else
            strInput = Replace(strInput, "  ", " ")
            strInput = Trim(strInput)
            Return strInput
        End If
    End Function

    ''' <summary>
    ''' Variant of replaceTextSubject that, after the two punctuation passes, also strips one
    ''' trailing ';' and then one trailing ':'.
    ''' </summary>
    Private Function replaceTextpublisher(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "a", ""), _
                Chr(31) & "b", " "), Chr(31) & "c", " "), Chr(31) & "d", " "), Chr(31) & "e", " "), Chr(31) & "f", " "), Chr(31) & "g", " "), Chr(31) & "h", " "), Chr(31) & "i", " "), _
                Chr(31) & "j", " "), Chr(31) & "k", " "), Chr(31) & "l", " "), Chr(31) & "m", " "), Chr(31) & "n", " "), Chr(31) & "o", " "), Chr(31) & "p", " "), Chr(31) & "q", " "), _
                Chr(31) & "r", " "), Chr(31) & "s", " "), Chr(31) & "t", " "), Chr(31) & "2", " "), Chr(31) & "6", " "), Chr(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "v", " -- "), Chr(31) & "x", " -- "), Chr(31) & "y", " -- "), Chr(31) & "z", " -- "), Chr(30), "")
        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        If Trim(strInput).Length <> 0 Then
            If Trim(Cuttext) = "" Then
                If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                Return Trim(strInput)
            Else
                Try
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Microsoft.VisualBasic.Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)
                    If strInput.LastIndexOf(".") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("/") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(",") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf("--") = strInput.Length - 2 And strInput.Length > 1 Then strInput = strInput.Remove(strInput.Length - 2, 2)
                    If strInput.LastIndexOf(";") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)
                    If strInput.LastIndexOf(":") = strInput.Length - 1 And strInput.Length > 0 Then strInput = strInput.Remove(strInput.Length - 1, 1)

                Catch ex As Exception
                End Try
                strInput = Replace(strInput, "  ", " ")
                strInput = Trim(strInput)
                Return Trim(strInput)
            End If
        Else
            strInput = Replace(strInput, "  ", " ")
            strInput = Trim(strInput)
            Return strInput
        End If
    End Function

    ''' <summary>
    ''' Removes a leading article: the text before the first space of the trimmed string is
    ''' lowercased and compared with a, an and the, and on a match only the rest is kept. For 'the
    ''' great gatsby' the space is at position 4, Len is 12, and the result is 'great gatsby'. Text
    ''' without a space is kept whole, empty input returns an empty string, and commas become spaces
    ''' in every case.
    ''' </summary>
    Private Function SpritArticle(ByVal _text As String) As String
        Dim Val As String = ""
        Dim data As String = ""
        Dim tmp As String = ""

        Dim Len As Integer

        If _text <> "" Then
            ' InStr is 1-based, so its result is both the length of the first word plus its space
            ' and the 0-based start of the rest.
            Len = _text.Length - InStr(1, _text.Trim, " ")

            data = _text.Substring(0, InStr(1, _text.Trim, " ")).ToLower.Trim
            If data = "a" Or data = "an" Or data = "the" Then
                Val = _text.Substring(InStr(1, _text.Trim, " "), Len).Trim
            Else
                Val = _text.Trim
            End If
        End If

        Val = Val.Replace(",", " ")
        Val = Val.Replace("  ", " ")
        Return Trim(Val)
    End Function

    ''' <summary>
    ''' Drops every subfield whose code matches a character of subfieldCode, ignoring case, and
    ''' rebuilds the rest with a delimiter before each subfield. Each code character is applied to
    ''' the output of the previous one. With | for character 31, '|aabc|6xyz' and '6' give '|aabc';
    ''' an empty subfieldCode skips the loop and returns an empty string.
    ''' </summary>
    Private Function removeSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        Dim Val As String = ""
        Dim indc As String = ""
        For i As Integer = 0 To subfieldCode.Length - 1
            indc = subfieldCode.Substring(i, 1)
            Dim sep As Regex = New Regex(Chr(31))
            Dim result() As String
            Dim x As String


            result = sep.Split(subfield)
            Val = ""
            For Each x In result
                If x <> "" Then
                    ' InStr returns 0 when the one-character code is not the subfield's code
                    ' letter, so that subfield is kept.
                    If InStr(x.Substring(0, 1), indc, CompareMethod.Text) = 0 Then
                        Val = Val & Chr(31) & x
                    End If
                End If
            Next
            subfield = Val
        Next
        Val = Val

        Return Val
    End Function

    ''' <summary>
    ''' Keeps the subfields whose code matches a character of subfieldCode, ignoring case, in the
    ''' order they appear in the field rather than the order of the codes. A subfield matched by two
    ''' characters, such as 'a' and 'A', is appended twice, and an empty code list returns an empty
    ''' string.
    ''' </summary>
    Private Function keepSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        Dim Val As String = ""
        Dim indc As String = ""
        Dim sep As Regex = New Regex(Chr(31))
        Dim result() As String
        Dim x As String


        result = sep.Split(subfield)
        For Each x In result
            If x <> "" Then
                For i As Integer = 0 To subfieldCode.Length - 1
                    indc = subfieldCode.Substring(i, 1)
                    If InStr(x.Substring(0, 1), indc, CompareMethod.Text) = 1 Then
                        Val = Val & Chr(31) & x
                    End If
                Next
            End If
        Next

        Val = Val
        Return Val
    End Function

    ''' <summary>
    ''' Collects the text of the subfields named in a comma-separated code list, joined by spaces;
    ''' 'All' returns the input unchanged. The input is consumed as the loop goes, so the codes must
    ''' follow field order: for '|aGone|cMitchell', 'a,c' gives 'Gone Mitchell' but 'c,a' gives '
    ''' Mitchell'. The result can keep a leading space, which replaceText trims.
    ''' </summary>
    Private Function SplitRegex(ByVal strInput As String, ByVal Subfield_Codes As String) As String
        Dim void As String = ""

        If Subfield_Codes Like "All" Then
            void = strInput
        Else
            Dim sep As Regex = New Regex("[,]")
            Dim result() As String
            Dim x As String


            result = sep.Split(Subfield_Codes)
            For Each x In result
                If x <> "" Then
                    If strInput.IndexOf(Chr(31) & x) >= 0 Then
                        ' The + 2 skips the delimiter and one code character, so each code is
                        ' expected to be a single character.
                        strInput = Trim(strInput.Substring(strInput.IndexOf(Chr(31) & x) + 2))
                        If strInput.IndexOf(Chr(31)) >= 0 Then
                            void = Trim(void & " " & strInput.Substring(0, strInput.IndexOf(Chr(31))))
                            ' Cuts off the text just taken, so the next code is searched from the
                            ' following delimiter onward.
                            strInput = Trim(strInput.Substring(Microsoft.VisualBasic.Len(strInput.Substring(0, strInput.IndexOf(Chr(31))))))
                        Else
                            void = void & " " & strInput
                        End If
                    End If
                End If
            Next
        End If
        Return void
    End Function

    ''' <summary>
    ''' Returns the leading number of the text after commas are removed, or an empty string when the
    ''' text does not start with a digit from 1 to 9.
    ''' </summary>
    Public Function spritNumber(ByVal _subfield As String) As String
        Dim Val As String = ""

        If _subfield <> "" Then
            Try
                Val = ""
                _subfield = _subfield.Replace(",", "")
                Dim options As RegexOptions = RegexOptions.None
                ' Match never returns Nothing; a failed match has an empty Value, so the result is
                ' then empty.
                Dim regex As New Regex("^([1-9][0-9]*)", options)
                Dim m As Match = regex.Match(_subfield)
                If Not m Is Nothing Then
                    Val = m.Value
                End If
            Catch ex As Exception
                Val = ""
                Return Val
            End Try
        End If

        Return Val
    End Function

    ''' <summary>
    ''' Returns the text that follows that same leading number, trimmed and without commas; text
    ''' with no leading number comes back whole apart from the commas.
    ''' </summary>
    Public Function spritNonNumber(ByVal _subfield As String) As String
        Dim Val As String = ""
        If _subfield <> "" Then
            _subfield = _subfield.Replace(",", "")
            Dim options As RegexOptions = RegexOptions.None
            Dim regex As New Regex("^([1-9][0-9]*)", options)
            Dim m As Match = regex.Match(_subfield)
            If Not m Is Nothing Then
                Val = m.Value
                _subfield = _subfield.Substring(Val.Length)
            End If
        End If

        Val = Trim(_subfield)
        Return Val
    End Function

    ''' <summary>
    ''' Stores one heading for a record in the tables named by the policy type. It reuses the LIB_IJ
    ''' row whose display text matches ignoring case, or inserts one with the next INDEXID. It then
    ''' links the record to that heading in LIB_PJ with the tag, unless a link already exists; if
    ''' the heading insert fails, no link is written.
    ''' </summary>
    Private Sub addKeyword(ByVal _tableName As String, ByVal _numbersort As String, ByVal _phrasesort As String, ByVal _phrasedisplay As String, ByVal _keyword As String, ByVal _tagID As String, ByVal _jmarcID As String)
        Dim indexID, strIdxNum As Integer
        Dim postID As Integer
        Dim tmp As String = ""

        Dim conn As New BelsaVik.Database.DbExecute
        ' findIIndexID returns 0 when no heading matches, which sends control to the insert.
        indexID = Me.findIIndexID(_tableName, _phrasedisplay)
        If indexID = 0 Then
            strIdxNum = Me.findMaxIIndexID(_tableName)
            strSQL = "INSERT INTO LIB_IJ" & _tableName & "(INDEXID, NUMBERSORT, PHRASESORT, PHRASEDISPLAY, KEYWORD)"
            ' numbersort comes from spritNumber and holds only digits, so it is not quote-escaped;
            ' the text columns double their single quotes.
            strSQL &= " VALUES (" & strIdxNum & ", '" & _numbersort & "', '" & Replace(_phrasesort, "'", "''") & "', '"
            strSQL &= Replace(_phrasedisplay, "'", "''") & "', '" & Replace(_keyword, "'", "''") & "')"
            conn.Execute(strSQL)
            tmp = conn.GetError
            If tmp <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "1") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            indexID = strIdxNum
        End If

        ' A heading already linked to this record is not linked again, so repeated addIdx calls
        ' add no duplicate postings.
        postID = Me.countIPostID(_tableName, indexID, _jmarcID)
        If postID = 0 Then
            postID = Me.findMaxIPostID(_tableName)
            strSQL = "INSERT INTO LIB_PJ" & _tableName & "(POSTID, INDEXID, JMARCID, TAGID)"
            strSQL &= " VALUES (" & postID & ", " & indexID & ", '" & Replace(_jmarcID, "'", "''") & "', '" & Replace(_tagID, "'", "''") & "')"
            conn.Execute(strSQL)
            tmp = conn.GetError
            If tmp <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "2") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
            End If
        Else
            '/*****UPDATE From 222 To 245***/
            If _tagID Like "245" Then
                ' When the existing link came from tag 222 and the same heading now arrives from
                ' tag 245, the link is relabelled 245. The update names LIB_PJTITLE directly,
                ' whatever _tableName holds.
                If Me.countIPostID222(_tableName, indexID, _jmarcID) > 0 Then
                    strSQL = "UPDATE LIB_PJTITLE SET TAGID ='245' "
                    strSQL &= "WHERE JMARCID LIKE '" & Replace(_jmarcID, "'", "''") & "' AND INDEXID = " & indexID & " AND TAGID LIKE '222'"
                    conn.Execute(strSQL)
                    tmp = conn.GetError
                    If tmp <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "3") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                    End If
                End If
            Else
            End If

            '/*****UPDATE From 222 To 245*****/
        End If
    End Sub

    ''' <summary>
    ''' Looks up a heading by display text ignoring case, with both sides lowercased. It returns the
    ''' INDEXID, or 0 when there is no row or the query fails.
    ''' </summary>
    Private Function findIIndexID(ByVal _tableName As String, ByVal _phrasedisplay As String) As Integer
        _phrasedisplay = Replace(_phrasedisplay, "'", "''")

        Dim midSQL As String = ""
        Dim Val As Integer = 0
        ' Quotes are doubled before lowercasing, so the literal stays valid.
        strSQL = "SELECT INDEXID FROM LIB_IJ" & _tableName & " WHERE LOWER(PHRASEDISPLAY) = '" & LCase(_phrasedisplay) & "'"
        Dim conn As New DbExecute
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 6, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Val = Val
        Else
            Val = CInt(result)
            Val = Val
        End If
        Return Val
    End Function

    ''' <summary>
    ''' Next heading id: NVL turns the null MAX of an empty table into 0, so the first id is 1, and
    ''' a table whose highest id is 41 gives 42. A failed query returns 0.
    ''' </summary>
    Private Function findMaxIIndexID(ByVal _tableName As String) As Integer
        Dim Val As Integer = 0
        strSQL = "SELECT NVL(MAX(INDEXID),0) AS EXPR1"
        strSQL &= " FROM LIB_IJ" & _tableName
        Dim conn As New DbExecute
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 7, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Val = Val
        Else
            Val = CInt(result)
            Val += 1
        End If
        Return Val
    End Function

    ''' <summary>
    ''' Same rule for POSTID in the posting table: the maximum plus one, 1 for an empty table and 0
    ''' on failure.
    ''' </summary>
    Private Function findMaxIPostID(ByVal _tableName As String) As Integer
        Dim Val As Integer = 0
        strSQL = "SELECT NVL(MAX(POSTID),0) AS EXPR1"
        strSQL &= " FROM LIB_PJ" & _tableName
        Dim conn As New DbExecute
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 8, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Val = Val
        Else
            Val = CInt(result)
            Val += 1
        End If
        Return Val
    End Function

    ''' <summary>
    ''' Number of posting rows linking this record to the heading, returned under the alias POSTID;
    ''' a failed query also gives 0.
    ''' </summary>
    Private Function countIPostID(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _JmarcID As String) As Integer
        Dim Val As Integer = 0
        strSQL = "SELECT COUNT(*) AS POSTID"
        strSQL &= " FROM LIB_PJ" & _tableName
        strSQL &= " WHERE JMARCID LIKE '" & Replace(_JmarcID, "'", "''") & "' AND INDEXID = " & _indexID
        Dim conn As New DbExecute
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 9, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Val = Val
        Else
            Val = CInt(result)
            Val = Val
        End If
        Return Val
    End Function

    ''' <summary>
    ''' Like countIPostID, but counts only links whose tag is 222; addKeyword uses it to decide the
    ''' relabel to 245.
    ''' </summary>
    Private Function countIPostID222(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _JmarcID As String) As Integer
        Dim Val As Integer = 0
        strSQL = "SELECT COUNT(*) AS POSTID"
        strSQL &= " FROM LIB_PJ" & _tableName
        strSQL &= " WHERE JMARCID LIKE '" & Replace(_JmarcID, "'", "''") & "' AND INDEXID = " & _indexID & " AND TAGID LIKE '222'"

        Dim conn As New DbExecute
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            Dim strError As String = conn.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 10, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Val = Val
        Else
            Val = CInt(result)
            Val = Val
        End If
        Return Val
    End Function

    ''' <summary>
    ''' For call numbers that do not start with a digit, normalizedLC splits the text into the 11
    ''' columns of a one-row table. One LIB_ICALLNUMBER row is inserted unless the same BIBID and
    ''' CALLNUM already exist. Digit-first and blank call numbers insert nothing here.
    ''' </summary>
    Private Sub addCallNumber(ByVal _bibID As String, ByVal _subfield As String, ByVal _tagID As String)
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim strIdxNum As String
        Dim indexID As Integer
        Dim tmp As String = ""

        Dim conn As New DbExecute
        dt.Columns.Add(New DataColumn("call_number", GetType(String)))
        dt.Columns.Add(New DataColumn("initial_letters", GetType(String)))
        dt.Columns.Add(New DataColumn("class_number", GetType(String)))
        dt.Columns.Add(New DataColumn("decimal_number", GetType(String)))
        dt.Columns.Add(New DataColumn("cutter_1_letter", GetType(String)))
        dt.Columns.Add(New DataColumn("cutter_1_number", GetType(String)))
        dt.Columns.Add(New DataColumn("cutter_2_letter", GetType(String)))
        dt.Columns.Add(New DataColumn("cutter_2_number", GetType(String)))
        dt.Columns.Add(New DataColumn("the_trimmings", GetType(String)))
        dt.Columns.Add(New DataColumn("date_of_publication", GetType(String)))
        dt.Columns.Add(New DataColumn("call_number_sort", GetType(String)))


        ' Delimiters become spaces and the text is uppercased first, so the A-Z classes of the
        ' pattern also match lowercase input.
        _subfield = Me.replaceText_LCCallNo(_subfield)
        If Trim(_subfield) <> "" Then
            If Not IsNumeric(_subfield.Substring(0, 1)) Then
                'isCallNumberLC
                Try
                    i = 0
                    dr = dt.NewRow
                    ' With | for character 31, '|aQA76.73|b.B3 2005' cleans to 'QA76.73 .B3 2005',
                    ' and normalizedLC fills the row in column order, ending with the sort key 'QA
                    ' 0076.7300B 3000  0000  2005'.
                    For Each x In normalizedLC(_subfield)
                        dr(i) = CStr(x)
                        i += 1
                    Next

                    ' A blank whole-match value means the pattern matched nothing, so the raw call
                    ' number is kept in call_number.
                    If dr(0).ToString Like "" Then
                        dr(0) = _subfield
                    End If

                    dt.Rows.Add(dr)
                Catch ex As Exception
                    ' If filling the row fails, a fresh row keeps the raw text as both call number
                    ' and sort key. Its component columns stay DBNull, which ToString later writes
                    ' as empty text.
                    dr = dt.NewRow()

                    If dr(0).ToString Like "" Then
                        dr(0) = _subfield
                    End If

                    dr(10) = _subfield
                    dt.Rows.Add(dr)
                End Try


                ' Counts rows for this record with the same call number; a nonzero count means it
                ' is already stored, and nothing is inserted.
                strSQL = "SELECT COUNT(*) AS INDEXID FROM LIB_ICALLNUMBER"
                strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND CALLNUM LIKE '" & Replace(_subfield, "'", "''") & "'"
                Dim result As String = conn.GetResult(strSQL)
                If result = "" Then
                    tmp = conn.GetError
                    If tmp <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 11, "1") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                End If
                ' indexID first holds that count and is then reused for the new id.
                indexID = CInt(result)
                If indexID = 0 Then
                    indexID = Me.findMaxIIndexID("CALLNUMBER")

                    ' Only the class letters, class number and decimal part get their own columns;
                    ' cutter, trimming and year values are kept only inside the sort key.
                    strSQL = "INSERT INTO LIB_ICALLNUMBER(INDEXID, BIBID, CALLNUM, CALLNUMSORT, INITIALLETTERS, CLASSNUMBER, DECIMALNUMBER, TAGID)"
                    strSQL &= " VALUES (" & indexID & ", '"
                    strSQL &= Replace(_bibID, "'", "''") & "', '" & Replace(_subfield, "'", "''") & "', '" & Replace(dr(10).ToString, "'", "''") & "', '" & dr(1).ToString & "', '" & dr(2).ToString & "', '" & dr(3).ToString & "', '" & Replace(_tagID, "'", "''") & "')"

                    conn.Execute(strSQL)
                    tmp = conn.GetError
                    If tmp <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 11, "2") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                    End If
                End If
            Else
                'isCallNumberDC
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Stores a digit-first call number: the text is cleaned like a letter-first one, normalizedDC
    ''' builds its sort key, and a row is inserted only if this record has no row with the same
    ''' CALLNUM.
    ''' </summary>
    Private Sub addDCCallNumber(ByVal _bibID As String, ByVal _subfield As String, ByVal _tagID As String)

        Dim indexID As Integer
        Dim normalizedCall As String = ""
        Dim tmp As String = ""

        _subfield = Me.replaceText_LCCallNo(_subfield)
        normalizedCall = normalizedDC(_subfield)

        Dim conn As New DbExecute
        strSQL = "SELECT COUNT(*) AS INDEXID FROM LIB_ICALLNUMBER"
        strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND CALLNUM LIKE '" & Replace(_subfield, "'", "''") & "'"
        Dim result As String = conn.GetResult(strSQL)
        If result = "" Then
            tmp = conn.GetError
            If tmp <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 12, "1") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        indexID = CInt(result)
        If indexID = 0 Then
            indexID = Me.findMaxIIndexID("CALLNUMBER")

            strSQL = "INSERT INTO LIB_ICALLNUMBER(INDEXID, BIBID, CALLNUM, CALLNUMSORT, INITIALLETTERS, CLASSNUMBER, DECIMALNUMBER, TAGID)"
            strSQL &= " VALUES (" & indexID & ", '"
            strSQL &= Replace(_bibID, "'", "''") & "', '" & Replace(_subfield, "'", "''") & "', '" & Replace(normalizedCall, "'", "''") & "', '', '', '""', '" & Replace(_tagID, "'", "''") & "')"

            conn.Execute(strSQL)
            tmp = conn.GetError
            If tmp <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 12, "2") & vbNewLine & tmp, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Deletes code a, turns codes b, 3, 6 and 8 into spaces, removes character 30, collapses one
    ''' round of double spaces and uppercases the text; other codes keep their delimiter.
    ''' </summary>
    Private Function replaceText_LCCallNo(ByVal strInput As String) As String
        Try
            strInput = Replace(Replace(Replace(Replace(Replace(Replace(strInput, Chr(31) & "a", ""), Chr(31) & "b", " "), Chr(31) & "3", " "), Chr(31) & "6", " "), Chr(31) & "8", " "), Chr(30), "")
            strInput = Replace(strInput, "  ", " ")
            strInput = strInput.ToUpper
            Return Trim(strInput)
        Catch ex As Exception
            Return Trim(strInput)
        End Try
    End Function

    ''' <summary>
    ''' Returns an 11-item list: 0 whole match, 1 class letters, 2 class number, 3 decimal digits, 4
    ''' and 5 the first cutter letters and number, 6 and 7 the second cutter, 8 trailing text, 9
    ''' year, 10 sort key. The pattern is not anchored at the start, so text before the first run of
    ''' one to three capitals is skipped, and cutter letters may also be Thai consonants.
    ''' </summary>
    Private Function normalizedLC(ByVal _input As String) As ArrayList
        Dim i As Integer
        Dim Val As New ArrayList
        Dim options As RegexOptions = RegexOptions.None
        Dim regex As New Regex("([A-Z]{1,3})\s*(\d+)\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
        Dim m As Match = regex.Match(_input)

        ' The second pattern, which has no class number, runs only when the first match reports no
        ' capture groups; it applies the same cutter and trailing-text rules one index lower.
        If m.Groups.Count - 1 = 0 Then
            Dim regex2 As New Regex("([A-Zก-ฮ]{1,3})\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
            Dim m2 As Match = regex2.Match(_input)

            For i = 0 To m2.Groups.Count - 1
                Dim objCap As Group = m2.Groups(i)
                Val.Add(objCap.Value)
            Next i

            Val.Add("")
            Val.Add("")
            Val.Add("")

            If m2.Groups.Count - 1 = 0 Then
                Val.Add(_input)
                For i = 0 To 7
                    Val.Add("")
                Next
                Val.Add("Input")
                i = 0
            Else
                If Val(5).ToString <> "" And Val(6).ToString = "" Then
                    Val(7) = Val(5).ToString & Val(7).ToString
                    Val(5) = ""
                End If

                If Val(5).ToString = "" And Val(6).ToString <> "" Then
                    Val(7) = Val(6).ToString & Val(7).ToString
                    Val(6) = ""
                End If

                If Val(7).ToString <> "" Then
                    Val(7) = Val(7).ToString.Replace(" ", "")
                    If Val(7).ToString.Length = 5 Then
                        Val(8) = Val(7).ToString.Substring(1)
                        Val(7) = Val(7).ToString.Substring(0, 1)
                    ElseIf Val(7).ToString.Length > 1 Then
                        Val(8) = Val(7)
                        Val(7) = ""
                    End If
                End If


                If IsNumeric(Val(3)) = False Then
                    If Val(3).ToString <> "" And Val(4).ToString <> "" And Val(5).ToString = "" Then
                        Val(5) = Val(4).ToString
                        Val(4) = Val(3).ToString
                        Val(3) = ""
                    End If

                Else

                    MessageBox.Show("2")
                End If
                Dim p As Char
                p = " "

                Val(10) = (Val(1).ToString.PadRight(3, p) & Val(2).ToString.PadLeft(4, "0") & "." & Val(3).ToString.PadRight(4, "0") & Val(4).ToString.PadRight(2, p) & Val(5).ToString.PadRight(4, "0") & Val(6).ToString.PadRight(2, p) & Val(7).ToString.PadRight(4, "0") & Val(8).ToString.PadRight(2, p) & Val(9).ToString)
                i = 0
            End If
            i = 0
        Else
            ' Copies group 0 and groups 1 to 8, then two empty items make room for the year at 9
            ' and the sort key at 10.
            For i = 0 To m.Groups.Count - 1
                Dim objCap As Group = m.Groups(i)
                Val.Add(objCap.Value)
            Next i

            Val.Add("")
            Val.Add("")

            ' A second cutter that has only letters or only digits is moved to the front of the
            ' trailing text; in the QA example, '2005' moves from 7 to 8 this way.
            If Val(6).ToString <> "" And Val(7).ToString = "" Then
                Val(8) = Val(6).ToString & Val(8).ToString
                Val(6) = ""
            End If

            If Val(6).ToString = "" And Val(7).ToString <> "" Then
                Val(8) = Val(7).ToString & Val(8).ToString
                Val(7) = ""
            End If

            ' Spaces are removed from the trailing text. Five characters split into the first
            ' character at 8 and the other four at 9, so 'C2005' gives 'C' and '2005'. Any other
            ' length over one moves whole to 9, as '2005' does in the QA example, and a single
            ' character stays at 8.
            If Val(8).ToString <> "" Then
                Val(8) = Val(8).ToString.Replace(" ", "")
                If Val(8).ToString.Length = 5 Then
                    Val(9) = Val(8).ToString.Substring(1)
                    Val(8) = Val(8).ToString.Substring(0, 1)
                ElseIf Val(8).ToString.Length > 1 Then
                    Val(9) = Val(8)
                    Val(8) = ""
                End If
            End If
            Dim p As Char
            p = " "

            ' Pads each part to a fixed width: class letters to 3 with spaces and the class number
            ' left-padded to 4 with zeros. Decimal and cutter numbers are right-padded to 4 with
            ' zeros, cutter letters and trailing text to 2 with spaces, and the year is appended
            ' as it is. QA, 76, 73, B, 3 and 2005 give 'QA 0076.7300B 3000  0000  2005'.
            Val(10) = (Val(1).ToString.PadRight(3, p) & Val(2).ToString.PadLeft(4, "0") & "." & Val(3).ToString.PadRight(4, "0") & Val(4).ToString.PadRight(2, p) & Val(5).ToString.PadRight(4, "0") & Val(6).ToString.PadRight(2, p) & Val(7).ToString.PadRight(4, "0") & Val(8).ToString.PadRight(2, p) & Val(9).ToString)
            i = 0
        End If

        Return Val
    End Function

    ''' <summary>
    ''' Builds the sort key from up to three space-separated parts; any exception returns the input
    ''' unchanged, and empty input returns itself.
    ''' </summary>
    Private Function normalizedDC(ByVal _input As String) As String
        Dim Val As String = ""

        Dim primary, secondary, secondaryYear, input As String
        primary = ""
        secondary = ""
        secondaryYear = ""
        Dim output As String = ""
        Dim stackArray(4) As String
        input = _input

        Try
            If input <> "" Then
                ' Parts are split on single spaces, so '823  R1' gives '823', '' and 'R1'; because
                ' the second part is empty, 'R1' is then not used.
                Dim myArray() As String = SplitWords2(input)
                primary = myArray(0)
                If myArray.Length > 1 Then
                    secondary = myArray(1)
                End If

                If myArray.Length > 2 Then
                    If myArray(2) <> "" Then
                        secondaryYear = myArray(2)
                    End If
                End If

                ' The first part loses its dots and is later right-padded with zeros to 20
                ' characters; longer parts are kept whole.
                primary = Replace(primary, ".", "")
                If secondary <> "" Then
                    secondary = Replace(secondary, ".", "")
                    Dim isText As Integer = 0
                    Dim isTextOld As Integer = 0
                    Dim s As String = ""
                    Dim data As String = ""

                    ' Marks each character as digit or non-digit; isTextOld starts at 0, so a
                    ' second part that begins with a digit gets five zeros in front of it.
                    For i As Integer = 0 To secondary.Length - 1
                        If IsNumeric(secondary.Substring(i, 1)) Then
                            isText = 1
                        Else
                            isText = 0
                        End If
                        If isText = isTextOld Then
                            s = s & secondary.Substring(i, 1)
                        Else
                            ' At each switch between digits and non-digits, five zeros are
                            ' appended to what was built so far: 'R123' becomes 'R' plus five
                            ' zeros plus '123', giving 'R00000123'.
                            s = s.PadRight(s.Length + 5, "0") & secondary.Substring(i, 1)
                            isTextOld = isText
                        End If
                    Next
                    ' Padded to 20 and followed by the third part, '823.914 R123 2005' ends as
                    ' '82391400000000000000' followed by 'R0000012300000000000' and '2005'.
                    secondary = s.PadRight(20, "0") & secondaryYear
                Else

                End If


                Val = primary.PadRight(20, "0") & secondary
            Else
                Val = _input
            End If
        Catch ex As Exception
            Val = _input

        End Try

        Return Val
    End Function

    ''' <summary>
    ''' Splits on every single space and keeps empty entries.
    ''' </summary>
    Private Function SplitWords2(ByVal s As String) As String()
        Return s.Split(New [Char]() {" "c})
    End Function
End Class
