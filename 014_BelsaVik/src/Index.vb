' Maintains the search indexes of one record identified by BibID. addIdx matches the record's
' stored fields against the index policy table, turns subfield text into a number sort, phrase
' sort, display phrase and keyword, and passes them to addKeyword or the call-number writers;
' removeIdx deletes the record's postings and any heading left without postings; updateIdx runs
' remove then add. Headings in LIB_I<type> are shared by all records and found by display phrase,
' while LIB_P<type> postings link one BIBID to one heading. Methods that query build SQL in the
' shared strSQL field, so each statement must run before the next helper call overwrites it.
Imports BelsaVik.Database

Public Class Index
    Private ModuleID As Integer
    ''' <summary>
    ''' Second part of every error code; it is fixed at 0 for this class.
    ''' </summary>
    Private Const formID As Integer = 0
    ''' <summary>
    ''' Scratch SQL text shared by every querying method; helpers such as findIIndexID and
    ''' findMaxIIndexID reassign it, so a caller must build its own statement only after those calls
    ''' return.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Record key, set again on each addIdx and removeIdx call; addIdx passes it to every
    ''' addKeyword and call-number write.
    ''' </summary>
    Private BibID As String
    ''' <summary>
    ''' Rebuilt on each cut call, so it carries nothing from one call to the next.
    ''' </summary>
    Private regx As System.Text.RegularExpressions.Regex
    ''' <summary>
    ''' Set True here and never changed in this class, so addIdx always takes the SAC branches:
    ''' article stripping for tag 246 and DDC routing for tag 082 only.
    ''' </summary>
    Private isSAC As Boolean = True
    ''' <summary>
    ''' Policy rows loaded once by the constructor; isIndex, getIndexType and cut read it, and it
    ''' stays Nothing when that load fails.
    ''' </summary>
    Private dtIndex As DataTable
    ''' <summary>
    ''' Members are matched by name against the policy TYPE text in getIndexType, so they must spell
    ''' those values exactly, since Enum.Parse is case-sensitive there.
    ''' </summary>
    Public Enum IdxType
        AUTHOR
        TITLE
        SUBJECT
        ISBN
        CALLNO
    End Enum
    ''' <summary>
    ''' Loads TYPE, TAGID and both indicator flags for every policy tag into dtIndex. When the query
    ''' fails with error text a message box shows code ModuleID.0.1.1; with no error text nothing is
    ''' shown, and in both cases dtIndex stays Nothing.
    ''' </summary>
    Sub New(Optional ByVal ModuleID As Integer = 0)
        Me.ModuleID = ModuleID
        Dim dbAccess As New DbExecute
        strSQL = "SELECT TYPE, TAGID, INDICATOR1, INDICATOR2 FROM LIB_IPOLICY ORDER BY TAGID"

        dtIndex = dbAccess.GetRows(strSQL)
        If dtIndex Is Nothing Then
            Dim errorMsg As String = dbAccess.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 1, "1") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Runs three queries (the full policy, the distinct policy tags, and the record's fields
    ''' limited to those tags), then pairs each field with every policy row of the same tag, so a
    ''' tag listed under two types is indexed twice. SUBJECT, TITLE, AUTHOR and KEYWORD go through
    ''' addKeyword with per-tag rules, CALLNO goes to the LC or DDC writer, and PUBLISHER indexes
    ''' subfield b only. Existing postings are not removed here; updateIdx calls removeIdx first.
    ''' </summary>
    Public Sub addIdx(ByVal setBibID As String)
        BibID = setBibID
        Dim dsPost As DataSet = New DataSet
        Dim dtPost As DataTable
        Dim dbAccess As New DbExecute

        strSQL = "SELECT TYPE, TAGID, INDICATOR1, INDICATOR2, DISPLAY, SUBFIELD FROM LIB_IPOLICY ORDER BY TAGID"
        dtPost = dbAccess.GetRows(strSQL)
        Dim idxPost, i As Integer
        Dim Displaynumber, Displaynonnumber, subfieldNonNumber, keyword As String

        If dtPost Is Nothing Then
            Dim errorMsg As String = dbAccess.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "1") & vbCrLf & errorMsg _
                               , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' The names given to the copies let the loops below reach them as dsPost.Tables("Policy"),
        ' ("TagID") and ("Bib").
        dtPost.TableName = "Policy"
        dsPost.Tables.Add(dtPost.Copy())

        'Group by TagID
        strSQL = "SELECT DISTINCT(TAGID) TAGID FROM LIB_IPOLICY ORDER BY TAGID"
        dtPost = dbAccess.GetRows(strSQL)
        If dtPost Is Nothing Then
            Dim errorMsg As String = dbAccess.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "2") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        dtPost.TableName = "TagID"
        dsPost.Tables.Add(dtPost.Copy())


        ' Builds the field query as an OR chain over every policy tag. With tags 100 and 245 the
        ' loop leaves "(TAGID = '100' OR TAGID = '245' OR TAGID = ", the Mid call cuts the last 11
        ' characters "OR TAGID = " and the closing bracket gives "(TAGID = '100' OR TAGID = '245'
        ' )". Single quotes in BibID are doubled for the literal.
        strSQL = "SELECT SUBFIELD, TAGID, INDICATOR1, INDICATOR2 FROM LIB_BIBDIRDF " _
                & "WHERE(BIBID LIKE '" & Replace(BibID, "'", "''") & "') AND (TAGID = "
        For idxPost = 0 To dsPost.Tables("TagID").Rows.Count - 1
            strSQL &= "'" & dsPost.Tables("TagID").Rows(idxPost)("TAGID").ToString & "' OR TAGID = "
        Next
        strSQL = Mid(strSQL, 1, Len(strSQL) - 11)
        strSQL &= ")"

        dtPost = dbAccess.GetRows(strSQL)
        If dtPost Is Nothing Then
            Dim errorMsg As String = dbAccess.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 2, "3") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        dtPost.TableName = "Bib"
        dsPost.Tables.Add(dtPost.Copy())
        Dim _subfield As String

        ' Outer loop over the record's fields, inner loop over policy rows; a pair does work only
        ' when both TAGIDs are equal as text.
        For idxPost = 0 To dsPost.Tables("Bib").Rows.Count - 1


            For i = 0 To dsPost.Tables("Policy").Rows.Count - 1
                If dsPost.Tables("Policy").Rows(i)("TAGID").ToString = dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString Then
                    Select Case dsPost.Tables("Policy").Rows(i)("TYPE").ToString
                        ' For these four types the text is shaped into the four values addKeyword
                        ' stores: Displaynumber as number sort, Displaynonnumber as lowercased
                        ' phrase sort, subfieldNonNumber as display phrase with its case kept (it
                        ' also decides which heading is reused), and keyword as lowercased search
                        ' text.
                        Case "SUBJECT", "TITLE", "AUTHOR", "KEYWORD"
                            'get all subfield
                            _subfield = dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString
                            subfieldNonNumber = ""
                            Displaynumber = ""
                            Displaynonnumber = ""
                            keyword = ""
                            ' Tag 505 is split into its subfields, and each one coded t (either
                            ' case, through CompareMethod.Text) becomes its own heading; DISPLAY
                            ' filtering, indicator cuts, the 490 rule and comma replacement do not
                            ' apply here. A t subfield "Chapter one /" is re-prefixed with the
                            ' delimiter, replaceText with "0" turns it into "Chapter one", and it
                            ' is posted with phrase sort "chapter one" and an empty number sort.
                            If dsPost.Tables("Policy").Rows(i)("TAGID").ToString Like "505" Then

                                ' Splits on character 31, the delimiter that precedes each
                                ' one-character subfield code throughout this class; the leading
                                ' delimiter yields an empty first piece, which the s1 <> "" test
                                ' skips.
                                Dim spl As New System.Text.RegularExpressions.Regex(ChrW(31))
                                For Each s1 As String In spl.Split(_subfield)

                                    If s1 <> "" Then
                                        If InStr(s1.Substring(0, 1), "t", CompareMethod.Text) = 1 Then
                                            s1 = replaceText(ChrW(31) & s1, "0")
                                            Displaynonnumber = LCase(s1)
                                            Displaynumber = spritNumber(Displaynonnumber)
                                            Displaynonnumber = spritNonNumber(Displaynonnumber)

                                            subfieldNonNumber = s1
                                            keyword = LCase(s1)

                                            If keyword <> "" Then
                                                addKeyword(dsPost.Tables("Policy").Rows(i)("TYPE").ToString _
                                                           , Displaynumber, Displaynonnumber, subfieldNonNumber, keyword, dsPost.Tables("Policy").Rows(i)("TAGID").ToString, BibID)

                                            End If
                                        End If
                                    End If
                                Next

                            Else

                                'Filter subfield
                                Select Case Mid(dsPost.Tables("Policy").Rows(i)("DISPLAY").ToString, 1, 1)
                                    ' DISPLAY starts with A, R or K: A keeps every subfield, R
                                    ' drops and K keeps the codes listed from its third character
                                    ' on (the second character is skipped), so DISPLAY "K ab"
                                    ' keeps only subfields a and b. Any other first character
                                    ' leaves the field unfiltered, as A does.
                                    Case "A"

                                    Case "R"
                                        _subfield = removeSubfield(_subfield, Mid(dsPost.Tables("Policy").Rows(i)("DISPLAY").ToString, 3))
                                    Case "K"
                                        _subfield = keepSubfield(_subfield, Mid(dsPost.Tables("Policy").Rows(i)("DISPLAY").ToString, 3))
                                End Select

                                ' The display phrase uses cut count "0", so nothing is dropped
                                ' from the front but trailing ".", "/", "," and "--" are stripped;
                                ' SUBJECT uses the variant that joins v, x, y and z subfields with
                                ' " -- ".
                                If dsPost.Tables("Policy").Rows(i)("TYPE").ToString = "SUBJECT" Then
                                    subfieldNonNumber = replaceTextSubject(_subfield, "0")
                                Else
                                    subfieldNonNumber = replaceText(_subfield, "0")

                                End If

                                ' Phrase sort: when the policy flags INDICATOR1 (checked first) or
                                ' else INDICATOR2 with "1", the record's value of that indicator
                                ' is the number of leading characters to drop, so indicator "4" on
                                ' "The history." gives "history". An indicator of "#" or blank
                                ' means no cut, and with neither flag set only a trailing period
                                ' is removed.
                                If dsPost.Tables("Policy").Rows(i)("INDICATOR1").ToString Like "1" Then
                                    If dsPost.Tables("Policy").Rows(i)("TYPE").ToString = "SUBJECT" Then
                                        Displaynonnumber = LCase(replaceTextSubject(_subfield, dsPost.Tables("Bib").Rows(idxPost)("INDICATOR1").ToString))
                                    Else
                                        Displaynonnumber = LCase(replaceText(_subfield, dsPost.Tables("Bib").Rows(idxPost)("INDICATOR1").ToString))
                                    End If
                                Else
                                    Displaynonnumber = ""
                                    If dsPost.Tables("Policy").Rows(i)("INDICATOR2").ToString Like "1" Then
                                        If dsPost.Tables("Policy").Rows(i)("TYPE").ToString = "SUBJECT" Then
                                            Displaynonnumber = LCase(replaceTextSubject(_subfield, dsPost.Tables("Bib").Rows(idxPost)("INDICATOR2").ToString))
                                        Else
                                            Displaynonnumber = LCase(replaceText(_subfield, dsPost.Tables("Bib").Rows(idxPost)("INDICATOR2").ToString))
                                        End If
                                    Else
                                        If dsPost.Tables("Policy").Rows(i)("TYPE").ToString = "SUBJECT" Then
                                            Displaynonnumber = LCase(replaceTextSubject(_subfield, ""))
                                        Else
                                            Displaynonnumber = LCase(replaceText(_subfield, ""))
                                        End If
                                    End If
                                End If


                                ' Splits the lowercased phrase sort into its leading number and
                                ' the rest, so "1984 and after" gives number sort "1984" and
                                ' phrase sort "and after"; commas are dropped first, so "1,000
                                ' ways" gives "1000" and "ways".
                                Displaynumber = spritNumber(Displaynonnumber)
                                Displaynonnumber = spritNonNumber(Displaynonnumber)

                                keyword = ""
                                If dsPost.Tables("Policy").Rows(i)("TYPE").ToString = "SUBJECT" Then
                                    keyword = LCase(replaceTextSubject(_subfield, "0"))
                                Else
                                    ' Non-subject keywords take only the policy SUBFIELD codes (a
                                    ' comma list, or "All" for the whole field) through
                                    ' SplitRegex, whereas SUBJECT keywords always use the whole
                                    ' DISPLAY-filtered field.
                                    keyword = LCase(replaceText(SplitRegex(_subfield, dsPost.Tables("Policy").Rows(i)("SUBFIELD").ToString), "0"))
                                End If
                                ' For tag 246 a leading "a", "an" or "the" is dropped from both
                                ' keyword and phrase sort, so "the great gatsby" sorts and
                                ' searches as "great gatsby"; SpritArticle also turns commas into
                                ' spaces.
                                If isSAC = True And dsPost.Tables("Policy").Rows(i)("TAGID").ToString Like "246" Then
                                    keyword = SpritArticle(keyword)
                                    Displaynonnumber = SpritArticle(Displaynonnumber)
                                End If
                                ' A blank keyword adds nothing, so a field whose chosen subfields
                                ' are empty gets no heading and no posting. Commas become spaces,
                                ' and one pass collapses double spaces.
                                If Trim(keyword) <> "" Then
                                    'replace , in keyword
                                    keyword = keyword.Replace(",", " ")
                                    keyword = keyword.Replace("  ", " ")

                                    ' Tag 490 is posted only when the record's first indicator is
                                    ' "1"; every other tag here is posted without that check.
                                    If dsPost.Tables("Policy").Rows(i)("TAGID").ToString Like "490" Then
                                        If dsPost.Tables("Bib").Rows(idxPost)("INDICATOR1").ToString = "1" Then
                                            addKeyword(dsPost.Tables("Policy").Rows(i)("TYPE").ToString _
                                                           , Displaynumber, Displaynonnumber, subfieldNonNumber, keyword, dsPost.Tables("Policy").Rows(i)("TAGID").ToString, BibID)
                                        End If
                                    Else
                                        addKeyword(dsPost.Tables("Policy").Rows(i)("TYPE").ToString _
                                                           , Displaynumber, Displaynonnumber, subfieldNonNumber, keyword, dsPost.Tables("Policy").Rows(i)("TAGID").ToString, BibID)

                                    End If
                                End If

                            End If


                        ' Call numbers skip addKeyword and pass the raw subfield text to their own
                        ' writers. With isSAC set, only tag 082 takes the DDC path and every other
                        ' CALLNO tag takes the LC path; without it, tags 050 and 062 take LC and
                        ' the rest take DDC.
                        Case "CALLNO"
                            If isSAC = True Then
                                If dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString Like "082" Then
                                    addDCCallNumber(BibID, dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString, dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString)
                                Else
                                    addCallNumber(BibID, dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString, dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString)
                                End If
                            Else
                                If dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString Like "050" Or dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString Like "062" Then
                                    addCallNumber(BibID, dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString, dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString)
                                Else
                                    addDCCallNumber(BibID, dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString, dsPost.Tables("Bib").Rows(idxPost)("TAGID").ToString)
                                End If

                            End If

                        ' Publisher headings use subfield b only (either case). Unlike the other
                        ' types, both sorts are split from the display phrase and only then
                        ' lowercased, and the posting's TAGID is stored as an empty string.
                        Case "PUBLISHER"
                            _subfield = dsPost.Tables("Bib").Rows(idxPost)("SUBFIELD").ToString
                            'Filter subfield
                            _subfield = keepSubfield(_subfield, "b")
                            subfieldNonNumber = replaceTextpublisher(_subfield, "0")

                            Displaynumber = LCase(spritNumber(subfieldNonNumber))
                            Displaynonnumber = LCase(spritNonNumber(subfieldNonNumber))

                            keyword = LCase(subfieldNonNumber)
                            If Trim(keyword) <> "" Then
                                'replace , in keyword
                                keyword = keyword.Replace(",", " ")
                                keyword = keyword.Replace("  ", " ")
                                addKeyword(dsPost.Tables("Policy").Rows(i)("TYPE").ToString _
                                                   , Displaynumber, Displaynonnumber, subfieldNonNumber, keyword, "", BibID)
                            End If

                    End Select
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' For TITLE, AUTHOR and SUBJECT in turn, reads the INDEXIDs this record posts to, deletes the
    ''' record's postings, then deletes each of those headings whose posting count has dropped to
    ''' zero, so headings still used by other records survive. The IDs must be read before the
    ''' DELETE, because afterwards no row links the record to them.
    ''' </summary>
    Public Sub removeIdx(ByVal setBibID As String)
        Dim dbAccess As New DbExecute
        BibID = setBibID
        Dim i, ii, IndexCom As Integer
        Dim _indexID As String
        ' Only the first three slots are filled, and the loop below reads only those.
        Dim TABLE(5) As String

        TABLE(0) = "TITLE"
        TABLE(1) = "AUTHOR"
        TABLE(2) = "SUBJECT"

        For i = 0 To 2
            Dim dsPost As DataSet = New DataSet
            strSQL = "SELECT INDEXID FROM LIB_P" & TABLE(i) & " WHERE(BIBID LIKE '" & Replace(BibID, "'", "''") & "')"
            Dim dtPost As DataTable = dbAccess.GetRows(strSQL)
            If dtPost Is Nothing Then
                Dim errorMsg As String = dbAccess.GetError
                If errorMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 3, "1") & vbCrLf & errorMsg _
                                    , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            dtPost.TableName = "Posting"
            dsPost.Tables.Add(dtPost.Copy())

            strSQL = "DELETE FROM LIB_P" & TABLE(i) & " WHERE(BIBID LIKE '" & Replace(BibID, "'", "''") & "')"
            dbAccess.Execute(strSQL)

            For ii = 0 To dsPost.Tables("Posting").Rows.Count - 1
                _indexID = dsPost.Tables("Posting").Rows(ii)("INDEXID").ToString

                ' Counts postings from any record that still point at this heading; if two records
                ' shared heading 17 and one is removed, the count is 1 and the heading stays.
                strSQL = "SELECT COUNT(*) AS INDEXNUMBER FROM LIB_P" & TABLE(i)
                strSQL &= " WHERE(INDEXID = " & _indexID & ")"
                Dim IndexComResult As String = dbAccess.GetResult(strSQL)
                If IndexComResult = "" Then
                    Dim errorMsg As String = dbAccess.GetError
                    If errorMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 3, "2") & vbCrLf & errorMsg _
                                        , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                IndexCom = CInt(IndexComResult)
                If IndexCom = 0 Then
                    strSQL = "DELETE FROM LIB_I" & TABLE(i) & " WHERE(INDEXID = '" & _indexID & "')"
                    dbAccess.Execute(strSQL)
                End If
            Next
        Next
        'bib only
        strSQL = "DELETE FROM LIB_ICALLNUMBER WHERE(BIBID LIKE '" & Replace(BibID, "'", "''") & "')"
        ' Call-number rows hold BIBID directly and have no separate heading table, so one DELETE
        ' by record clears them.
        dbAccess.Execute(strSQL)
    End Sub
    ''' <summary>
    ''' Order matters: addIdx skips postings and call numbers that already exist, so without
    ''' removeIdx first, headings that have left the record would stay posted.
    ''' </summary>
    Public Sub updateIdx(ByVal setBibID As String)
        removeIdx(setBibID)
        addIdx(setBibID)
    End Sub
    ''' <summary>
    ''' True when any policy row loaded by the constructor carries this tag; with no match the loop
    ''' ends and the Boolean default False is returned. It needs dtIndex to have loaded.
    ''' </summary>
    Private Function isIndex(ByVal tag As String) As Boolean
        For Each dr As DataRow In dtIndex.Rows
            If dr("TAGID").ToString = tag Then
                Return True
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the type of the first policy row with this tag. With no match the function ends
    ''' without a Return and yields the enum default AUTHOR; a TYPE text with no IdxType member,
    ''' such as KEYWORD or PUBLISHER, makes Enum.Parse throw.
    ''' </summary>
    Private Function getIndexType(ByVal tag As String) As IdxType
        For Each dr As DataRow In dtIndex.Rows
            If dr("TAGID").ToString = tag Then
                Return CType(System.Enum.Parse(GetType(IdxType), dr("TYPE").ToString), IdxType)
            End If
        Next
    End Function
    ''' <summary>
    ''' For CALLNO and ISBN tags, counts rows in the matching LIB_IDA table whose PHRASE equals the
    ''' upper-cased cut text and whose BIBID is not the given one, so it tells whether another
    ''' record already has that value. The count arrives as text and is compared with "0" as a
    ''' string; a query that fails with error text shows code ModuleID.0.4.1 and returns False.
    ''' </summary>
    Private Function isExist(ByVal tag As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String, ByVal BibID As String) As Boolean
        Dim _table As String = ""
        Dim _condition As String = ""

        Select Case getIndexType(tag)
            Case IdxType.CALLNO
                _table = "LIB_IDACALLNO"
                _condition = "PHRASE"
            Case IdxType.ISBN
                _table = "LIB_IDAISBN"
                _condition = "PHRASE"
        End Select

        strSQL = "select count(*) from " & _table & " where(" & _condition & "='" & Replace(UCase(cut(tag, ind1, ind2, data)), "'", "''") & "') "
        strSQL &= " and BIBID not in('" & Replace(BibID, "'", "''") & "')"
        Dim disIdxi As New DbExecute
        Dim isExistResult As String = disIdxi.GetResult(strSQL)
        If isExistResult = "" Then
            Dim errorMsg As String = disIdxi.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 4, "1") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        Return isExistResult > "0"
    End Function
    ''' <summary>
    ''' Removes every subfield mark (the configured subfield code followed by a digit or lowercase
    ''' letter) from the data, then, for the tag's policy row, drops CInt(pInd1) and then
    ''' CInt(pInd2) leading characters where the matching flag is "1". With marks removed "The cat",
    ''' flag 1 set and pInd1 "4", the result is "cat".
    ''' </summary>
    Private Function cut(ByVal pTag As String, ByVal pInd1 As String, ByVal pInd2 As String, ByVal pData As String) As String
        regx = New System.Text.RegularExpressions.Regex("\" & Library.LibConfig.SubfieldCode & "[0-9a-z]")

        cut = regx.Replace(pData, "")

        With dtIndex
            For Each dr As DataRow In .Rows
                If dr("TAGID").ToString = pTag Then
                    If dr("INDICATOR1").ToString = "1" Then
                        cut = cut.Substring(CInt(pInd1))
                    End If
                    If dr("INDICATOR2").ToString = "1" Then
                        cut = cut.Substring(CInt(pInd2))
                    End If
                End If
            Next
        End With
    End Function
    ''' <summary>
    ''' Turns subfield text into plain words: delimiter plus a is removed outright, delimiter plus b
    ''' through t, v, x, y, z, 2, 6 or 8 becomes a space, then characters 30 and 31 are removed and
    ''' double spaces collapsed. Cuttext, with "#" removed, controls the end: blank strips one
    ''' trailing period, while a number N drops the first N characters and then strips trailing ".",
    ''' "/", "," and "--", that sequence run twice.
    ''' </summary>
    Private Function replaceText(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "c", " "), ChrW(31) & "d", " "), ChrW(31) & "e", " "), ChrW(31) & "f", " "), ChrW(31) & "g", " "), ChrW(31) & "h", " "), ChrW(31) & "i", " "), ChrW(31) & "j", " "), ChrW(31) & "k", " "), ChrW(31) & "l", " "), ChrW(31) & "m", " "), ChrW(31) & "n", " "), ChrW(31) & "o", " "), ChrW(31) & "p", " "), ChrW(31) & "q", " "), ChrW(31) & "r", " "), ChrW(31) & "s", " "), ChrW(31) & "t", " "), ChrW(31) & "2", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(strInput, ChrW(31) & "v", " "), ChrW(31) & "x", " "), ChrW(31) & "y", " "), ChrW(31) & "z", " ")

        strInput = Replace(strInput, ChrW(30), "")
        strInput = Replace(strInput, ChrW(31), "")
        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        If Trim(strInput).Length <> 0 Then
            If Trim(Cuttext) = "" Then
                If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                    strInput = strInput.Remove(strInput.Length - 1, 1)
                End If
                strInput = Replace(strInput, "  ", " ")
                Return Trim(strInput)
            Else
                ' A non-numeric Cuttext makes CInt throw, and an N longer than the text makes
                ' Right throw; both land in the empty Catch, which skips the trailing-punctuation
                ' strips, so the text is only collapsed and trimmed.
                Try
                    '*** Cut phrase wanted out ***
                    If CInt(Cuttext) > 0 Then
                        ' Right(length - N) keeps the last length - N characters, so "The
                        ' history." with N 4 keeps "history.", whose period the next strip
                        ' removes.
                        strInput = Trim(Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If
                    '*** Remove invalid char ไม่ให้ซ้ำและต้อง ต่อท้าย ***
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                    '******************************
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                Catch ex As Exception

                End Try
                '*** Replace-n-Finalize ***
                strInput = Replace(strInput, "  ", " ")
                strInput = Trim(strInput)
                Return Trim(strInput)
            End If
        Else
            ' Text that is empty after cleanup returns "" whatever Cuttext holds.
            strInput = Replace(strInput, "  ", " ")
            strInput = Trim(strInput)
            Return strInput
        End If
    End Function
    ''' <summary>
    ''' Same steps as replaceText except that v, x, y and z subfields become " -- ", joining subject
    ''' subdivisions, so subfields a "History" and x "France." with cut "0" give "History --
    ''' France". A trailing empty subdivision leaves "History --", which the "--" strip reduces to
    ''' "History".
    ''' </summary>
    Private Function replaceTextSubject(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")
        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "c", " "), ChrW(31) & "d", " "), ChrW(31) & "e", " "), ChrW(31) & "f", " "), ChrW(31) & "g", " "), ChrW(31) & "h", " "), ChrW(31) & "i", " "), ChrW(31) & "j", " "), ChrW(31) & "k", " "), ChrW(31) & "l", " "), ChrW(31) & "m", " "), ChrW(31) & "n", " "), ChrW(31) & "o", " "), ChrW(31) & "p", " "), ChrW(31) & "q", " "), ChrW(31) & "r", " "), ChrW(31) & "s", " "), ChrW(31) & "t", " "), ChrW(31) & "2", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "v", " -- "), ChrW(31) & "x", " -- "), ChrW(31) & "y", " -- "), ChrW(31) & "z", " -- "), ChrW(30), "")

        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        If Trim(strInput).Length <> 0 Then
            If Trim(Cuttext) = "" Then

                If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                    strInput = strInput.Remove(strInput.Length - 1, 1)
                End If
                Return Trim(strInput)
            Else
                Try
                    '*** Cut phrase wanted out ***
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If
                    '*** Remove invalid char ไม่ให้ซ้ำและต้อง ต่อท้าย ***
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                    '******************************
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                Catch ex As Exception

                End Try
                '*** Replace-n-Finalize ***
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
    ''' Same as replaceTextSubject, plus, when a number is given, a final strip of one trailing ";"
    ''' and then one ":". addIdx calls it with "0" on subfield b alone, so "Penguin :" becomes
    ''' "Penguin" and "Penguin Books," becomes "Penguin Books".
    ''' </summary>
    Private Function replaceTextpublisher(ByVal strInput As String, ByVal Cuttext As String) As String
        Cuttext = Replace(Cuttext, "#", "")

        strInput = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "c", " "), ChrW(31) & "d", " "), ChrW(31) & "e", " "), ChrW(31) & "f", " "), ChrW(31) & "g", " "), ChrW(31) & "h", " "), ChrW(31) & "i", " "), ChrW(31) & "j", " "), ChrW(31) & "k", " "), ChrW(31) & "l", " "), ChrW(31) & "m", " "), ChrW(31) & "n", " "), ChrW(31) & "o", " "), ChrW(31) & "p", " "), ChrW(31) & "q", " "), ChrW(31) & "r", " "), ChrW(31) & "s", " "), ChrW(31) & "t", " "), ChrW(31) & "2", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " ")
        strInput = Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "v", " -- "), ChrW(31) & "x", " -- "), ChrW(31) & "y", " -- "), ChrW(31) & "z", " -- "), ChrW(30), "")

        strInput = Replace(strInput, "  ", " ")
        strInput = Trim(strInput)

        If Trim(strInput).Length <> 0 Then
            If Trim(Cuttext) = "" Then

                If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                    strInput = strInput.Remove(strInput.Length - 1, 1)
                End If
                Return Trim(strInput)
            Else
                Try
                    '*** Cut phrase wanted out ***
                    If CInt(Cuttext) > 0 Then
                        strInput = Trim(Right(strInput, strInput.Length - CInt(Cuttext)))
                    End If
                    '*** Remove invalid char ไม่ให้ซ้ำและต้อง ต่อท้าย ***
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                    '******************************
                    If strInput.LastIndexOf(".") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("/") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(",") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf("--") = (strInput.Length - 2) And strInput.Length > 1 Then
                        strInput = strInput.Remove(strInput.Length - 2, 2)
                    End If
                    '******************************
                    If strInput.LastIndexOf(";") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                    If strInput.LastIndexOf(":") = (strInput.Length - 1) And strInput.Length > 0 Then
                        strInput = strInput.Remove(strInput.Length - 1, 1)
                    End If
                Catch ex As Exception

                End Try
                '*** Replace-n-Finalize ***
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
    ''' Uses the first space to split off the first word; when that word is "a", "an" or "the" (any
    ''' case) the rest is returned, otherwise the whole text trimmed. Text without a space is kept
    ''' whole, and commas become spaces either way. For "the great gatsby", InStr gives 4, _len is
    ''' 16 - 4 = 12, and Substring(4, 12) returns "great gatsby".
    ''' </summary>
    Private Function SpritArticle(ByVal _text As String) As String
        Dim _col As String = ""
        Dim _au As String = ""
        Dim _len As Integer


        If _text <> "" Then
            _len = _text.Length - InStr(1, _text.Trim(), " ")
            _au = _text.Substring(0, InStr(1, _text.Trim(), " ")).ToLower.Trim()
            If _au = "a" Or _au = "an" Or _au = "the" Then
                _col = _text.Substring(InStr(1, _text.Trim(), " "), _len).Trim()

            Else
                _col = _text.Trim()
            End If
        End If
        'to remove comma in substring
        _col = _col.Replace(",", " ")
        _col = _col.Replace("  ", " ")
        Return Trim(_col)
    End Function
    ''' <summary>
    ''' Drops every subfield whose code appears in subfieldCode, one code per pass: each pass splits
    ''' on the delimiter, keeps the pieces whose first character is not that code (case-insensitive)
    ''' and rejoins them with the delimiter. Codes "vx" on subfields a History, x France and v Maps
    ''' leave only a History.
    ''' </summary>
    Private Function removeSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        Dim result As String = ""
        Dim code As String = ""
        Dim i As Integer

        For i = 0 To subfieldCode.Length - 1
            code = subfieldCode.Substring(i, 1)
            result = ""

            Dim spl As New System.Text.RegularExpressions.Regex(ChrW(31))
            For Each s As String In spl.Split(subfield)
                If s <> "" Then
                    If InStr(s.Substring(0, 1), code, CompareMethod.Text) = 0 Then
                        result &= ChrW(31) & s
                    End If
                End If
            Next
            subfield = result
        Next
        result = result
        Return result
    End Function
    ''' <summary>
    ''' Keeps, in field order, the subfields whose first character matches any listed code
    ''' (case-insensitive), each re-prefixed with the delimiter, so code "b" on a London, b Penguin
    ''' and c 1990 leaves only b Penguin. A code repeated in the list copies its match twice.
    ''' </summary>
    Private Function keepSubfield(ByVal subfield As String, ByVal subfieldCode As String) As String
        Dim result As String = ""
        Dim code As String = ""

        Dim spl As New System.Text.RegularExpressions.Regex(ChrW(31))
        For Each s As String In spl.Split(subfield)
            If s <> "" Then
                For i As Integer = 0 To subfieldCode.Length - 1
                    code = subfieldCode.Substring(i, 1)
                    If InStr(s.Substring(0, 1), code, CompareMethod.Text) = 1 Then
                        result &= ChrW(31) & s
                    End If
                Next i
            End If
        Next
        result = result
        Return result
    End Function
    ''' <summary>
    ''' Collects the text of the subfields named in a comma-separated code list such as "a,b"; "All"
    ''' (an exact match, since Like gets no wildcard here) returns the input unchanged. Each code is
    ''' searched only in what is left after the previous one, so codes must follow field order: on a
    ''' Foo, b Bar, c Baz, "a,b" gives "Foo Bar" while "b,a" gives "Bar" alone.
    ''' </summary>
    Private Function SplitRegex(ByVal strInput As String, ByVal Subfield_Codes As String) As String
        Dim strOutput As String = ""

        If Subfield_Codes Like "All" Then
            strOutput = strInput
        Else

            Dim spl As New System.Text.RegularExpressions.Regex("[,]")
            For Each s As String In spl.Split(Subfield_Codes)
                If s <> "" Then
                    If strInput.IndexOf(ChrW(31) & s) >= 0 Then
                        ' The +2 skips the delimiter and the one-character code. The text up to
                        ' the next delimiter is appended and strInput is cut back to start at that
                        ' delimiter; when no delimiter follows, the rest is appended after a space
                        ' that replaceText later trims.
                        strInput = Trim(strInput.Substring(strInput.IndexOf(ChrW(31) & s) + 2))
                        If strInput.IndexOf(ChrW(31)) >= 0 Then
                            strOutput = Trim(strOutput & " " & strInput.Substring(0, strInput.IndexOf(ChrW(31))))
                            strInput = Trim(strInput.Substring(Len(strInput.Substring(0, strInput.IndexOf(ChrW(31))))))
                        Else
                            strOutput &= " " & strInput

                        End If

                    End If
                End If
            Next
        End If

        Return strOutput
    End Function
    ''' <summary>
    ''' Returns the leading run of digits, commas removed, that starts with 1 to 9: "1984 and after"
    ''' gives "1984", "1,000 ways" gives "1000", and "007 agent" or "history" give "". Regex.Match
    ''' never returns Nothing; a failed match has an empty Value.
    ''' </summary>
    Public Function spritNumber(ByVal _subfield As String) As String
        Dim NoNumber As String = ""
        If _subfield <> "" Then
            Try
                NoNumber = ""
                _subfield = _subfield.Replace(",", "")
                Dim options As System.Text.RegularExpressions.RegexOptions = System.Text.RegularExpressions.RegexOptions.None
                Dim myRegex As New System.Text.RegularExpressions.Regex("^([1-9][0-9]*)", options)
                Dim x1 As System.Text.RegularExpressions.Match = myRegex.Match(_subfield)
                If x1 IsNot Nothing Then

                    NoNumber = x1.Value

                End If
            Catch ex As Exception
                NoNumber = ""
            End Try
        End If
        Return NoNumber
    End Function
    ''' <summary>
    ''' Counterpart of spritNumber: removes the same leading number and returns the trimmed rest, so
    ''' "1984 and after" gives "and after". Commas are removed from the whole text, not only from
    ''' the number, and empty input returns "".
    ''' </summary>
    Public Function spritNonNumber(ByVal _subfield As String) As String
        Dim Number As String = ""
        If _subfield <> "" Then
            _subfield = _subfield.Replace(",", "")
            Dim options As System.Text.RegularExpressions.RegexOptions = System.Text.RegularExpressions.RegexOptions.None
            Dim myRegex As New System.Text.RegularExpressions.Regex("^([1-9][0-9]*)", options)
            Dim x1 As System.Text.RegularExpressions.Match = myRegex.Match(_subfield)
            If x1 IsNot Nothing Then
                Number = x1.Value
                _subfield = _subfield.Substring(Number.Length)
            End If
        End If

        Return Trim(_subfield)
    End Function
    '***************IndexKeyword . ***************
    Private Sub addKeyword(ByVal _tableName As String, ByVal _numbersort As String, ByVal _phrasesort As String _
                            , ByVal _phrasedisplay As String, ByVal _keyword As String, ByVal _tagID As String, ByVal _bibID As String)
        ' Adds one heading and one posting. The heading is looked up by _phrasedisplay without
        ' regard to case and created with the next free INDEXID when missing; the posting for this
        ' record and heading is then created with the next POSTID unless one exists. If one exists
        ' and this field is tag 245, a 222 posting is relabelled 245, so a heading that comes from
        ' both tags ends up posted once, under 245, whichever field comes first. _tableName is the
        ' policy TYPE and picks LIB_I<type> and LIB_P<type>.
        Dim _indexID, _postID As Integer
        Dim _dbError As String = ""
        Dim dbExecute As New DbExecute

        ' findIIndexID and findMaxIIndexID both overwrite strSQL, which is why the INSERT text is
        ' built only after they return; on an empty LIB_ITITLE the first heading gets INDEXID 1.
        _indexID = findIIndexID(_tableName, _phrasedisplay)
        If _indexID = 0 Then
            _indexID = findMaxIIndexID(_tableName)
            strSQL = "INSERT INTO LIB_I" & _tableName & "(INDEXID, NUMBERSORT, PHRASESORT, PHRASEDISPLAY, KEYWORD)"
            strSQL &= " VALUES (" & _indexID & ", '" & _numbersort & "', '" & Replace(_phrasesort, "'", "''") & "', '" & Replace(_phrasedisplay, "'", "''") & "', '" & Replace(_keyword, "'", "''") & "')"
            dbExecute.Execute(strSQL)
            _dbError = dbExecute.GetError
            If _dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "1") & vbCrLf & _dbError _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A failed heading insert ends the call, so no posting is written for that
                ' heading.
                Exit Sub
            End If
        End If

        _postID = countIPostID(_tableName, _indexID, _bibID)
        If _postID = 0 Then
            _postID = findMaxIPostID(_tableName)
            strSQL = "INSERT INTO LIB_P" & _tableName & "(POSTID, INDEXID, BIBID, TAGID)"
            strSQL &= " VALUES (" & _postID & ", " & _indexID & ", '" & Replace(_bibID, "'", "''") & "', '" & Replace(_tagID, "'", "''") & "')"
            dbExecute.Execute(strSQL)
            _dbError = dbExecute.GetError
            If _dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "2") & vbCrLf & _dbError _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            'update tag
            If _tagID Like "245" Then
                ' Only this record's 222 posting for the heading is relabelled; when the existing
                ' posting is already 245, or the incoming field is 222, the row is left as it is.
                If countIPostID222(_tableName, _indexID, _bibID) > 0 Then
                    strSQL = "UPDATE LIB_P" & _tableName & " SET TAGID ='245' "
                    strSQL &= "WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND INDEXID = " & _indexID & " AND TAGID LIKE '222'"
                    dbExecute.Execute(strSQL)
                    _dbError = dbExecute.GetError
                    If _dbError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 5, "3") & vbCrLf & _dbError _
                                        , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                Else

                End If
            Else

            End If
        End If
    End Sub
    ''' <summary>
    ''' Compares LOWER(PHRASEDISPLAY) with the lowercased phrase, so "History" and "history" share
    ''' one heading. An empty result is read as not found and returns 0, which addKeyword takes as
    ''' the signal to create the heading; a query failure with error text also shows code
    ''' ModuleID.0.6.1 and returns 0.
    ''' </summary>
    Private Function findIIndexID(ByVal _tableName As String, ByVal _phrasedisplay As String) As Integer
        Dim disIdxi As New DbExecute
        _phrasedisplay = Replace(_phrasedisplay, "'", "''")
        findIIndexID = 0
        strSQL = "SELECT INDEXID FROM LIB_I" & _tableName & " WHERE LOWER(PHRASEDISPLAY) = '" & LCase(_phrasedisplay) & "'"
        Dim findIIndexIDResult As String = disIdxi.GetResult(strSQL)
        If findIIndexIDResult = "" Then
            Dim errorMsg As String = disIdxi.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 6, "1") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            findIIndexID = findIIndexID
        Else

            findIIndexID = CInt(findIIndexIDResult)
            findIIndexID = findIIndexID
        End If
    End Function
    ''' <summary>
    ''' NVL turns the NULL maximum of an empty table into 0, so IDs start at 1; otherwise the result
    ''' is the maximum plus 1, so 41 gives 42, and a failed query returns 0. The table name is built
    ''' from the argument, so "CALLNUMBER" reads LIB_ICALLNUMBER.
    ''' </summary>
    Private Function findMaxIIndexID(ByVal _tableName As String) As Integer
        Dim disMaxIIndexID As New DbExecute

        findMaxIIndexID = 0

        strSQL = "SELECT NVL(MAX(INDEXID),0) AS EXPR1 FROM LIB_I" & _tableName
        Dim findMaxResult As String = disMaxIIndexID.GetResult(strSQL)
        If findMaxResult = "" Then
            Dim errorMsg As String = disMaxIIndexID.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 7, "1") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            findMaxIIndexID = findMaxIIndexID
        Else
            findMaxIIndexID = CInt(findMaxResult)
            findMaxIIndexID = findMaxIIndexID + 1
        End If
    End Function
    ''' <summary>
    ''' Same rule for POSTID in LIB_P&lt;type&gt;: 1 for an empty table, otherwise the maximum plus
    ''' 1, and 0 when the query fails.
    ''' </summary>
    Private Function findMaxIPostID(ByVal _tableName As String) As Integer
        Dim disMaxPost As New DbExecute
        findMaxIPostID = 0

        strSQL = "SELECT NVL(MAX(POSTID),0) AS EXPR1 FROM LIB_P" & _tableName
        Dim findMaxIPostIDResult As String = disMaxPost.GetResult(strSQL)
        If findMaxIPostIDResult = "" Then
            Dim errorMsg As String = disMaxPost.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 8, "1") & vbCrLf & errorMsg _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            findMaxIPostID = findMaxIPostID
        Else
            findMaxIPostID = CInt(findMaxIPostIDResult)
            findMaxIPostID = findMaxIPostID + 1
        End If
    End Function
    ''' <summary>
    ''' Number of postings that link this record to this heading; addKeyword treats 0 as absent, and
    ''' an empty result also returns 0.
    ''' </summary>
    Private Function countIPostID(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _bibID As String) As Integer
        Dim disCountPost As New DbExecute
        countIPostID = 0

        strSQL = "SELECT COUNT(*) AS POSTID FROM LIB_P" & _tableName
        strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND INDEXID = " & _indexID

        Dim countIPostIDResult As String = disCountPost.GetResult(strSQL)
        If countIPostIDResult = "" Then
            Dim errorMsg As String = disCountPost.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 9, "1") & vbCrLf & errorMsg _
                               , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            countIPostID = countIPostID
        Else
            countIPostID = CInt(countIPostIDResult)
            countIPostID = countIPostID
        End If
    End Function
    ''' <summary>
    ''' Same count limited to postings tagged '222'; addKeyword relabels only when it is above 0.
    ''' </summary>
    Private Function countIPostID222(ByVal _tableName As String, ByVal _indexID As Integer, ByVal _bibID As String) As Integer
        Dim disCountPost As New DbExecute
        countIPostID222 = 0

        strSQL = "SELECT COUNT(*) AS POSTID FROM LIB_P" & _tableName
        strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND INDEXID = " & _indexID & " AND TAGID LIKE '222'"

        Dim countIPostID222Result As String = disCountPost.GetResult(strSQL)
        If countIPostID222Result = "" Then
            Dim errorMsg As String = disCountPost.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 10, "1") & vbCrLf & errorMsg _
                               , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            countIPostID222 = countIPostID222
        Else
            countIPostID222 = CInt(countIPostID222Result)
            countIPostID222 = countIPostID222
        End If
    End Function

    ''' <summary>
    ''' LC path. Fills an 11-column row from normalizedLC: 0 matched text, 1 initial letters, 2
    ''' class number, 3 decimal, 4 to 7 the two cutter letter and number pairs, 8 trailing text, 9
    ''' date, 10 sort key. Only columns 1 to 3 and 10 reach LIB_ICALLNUMBER, and a call number whose
    ''' first character is a digit is not stored by this method.
    ''' </summary>
    Private Sub addCallNumber(ByVal _bibID As String, ByVal _subfield As String, ByVal _tagID As String)
        Dim dt As New DataTable
        Dim dtr As DataRow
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

        ' Removes subfield marks: delimiter plus a disappears, b, 3, 6 and 8 become spaces, so
        ' subfields a "HM6" and b ".P36 1987" give "HM6 .P36 1987".
        _subfield = replaceText_LCCallNo(_subfield)

        If Trim(_subfield) <> "" Then
            '*** Input call number and make it normalized n sorted ***********
            If IsNumeric(_subfield.Substring(0, 1)) = False Then
                'กรณีเลขหมู่ตัวอักษรและตัวเลขปน ให้ -sort เป็น 050091N
                Try
                    Dim _index As Integer = 0
                    dtr = dt.NewRow()

                    ' Values fill the columns by position, so a list from normalizedLC longer than
                    ' the 11 columns makes the assignment throw into the Catch below.
                    For Each value As Object In normalizedLC(_subfield)
                        dtr.Item(_index) = CStr(value)
                        _index += 1
                    Next

                    ' When normalizedLC left column 0 empty, the cleaned text is used as the call
                    ' number.
                    If dtr(0).ToString Like "" Then
                        dtr(0) = _subfield
                    End If
                    dt.Rows.Add(dtr)
                Catch ex As Exception
                    ' The Catch row keeps the cleaned text as both call number and sort key and
                    ' leaves letters, class and decimal null; those insert as empty strings, since
                    ' ToString on DBNull gives "".
                    dtr = dt.NewRow()
                    If dtr(0).ToString Like "" Then
                        dtr(0) = _subfield
                    End If
                    dtr.Item(10) = _subfield
                    dt.Rows.Add(dtr)

                End Try


                Dim DBE4 As New DbExecute
                Dim isExistCallnumberResult As String
                Dim CallNumberCom As Integer
                ' Duplicate check per record: the same call number text for the same BIBID is
                ' inserted once even when several tags carry it.
                strSQL = "SELECT COUNT(*) AS INDEXID FROM LIB_ICALLNUMBER"
                strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND CALLNUM LIKE '" & Replace(_subfield, "'", "''") & "'"
                isExistCallnumberResult = DBE4.GetResult(strSQL)
                If isExistCallnumberResult = "" Then

                    Dim errorMsg As String = DBE4.GetError
                    If errorMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 11, "1") & vbCrLf & errorMsg _
                                       , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                CallNumberCom = CInt(isExistCallnumberResult)

                If CallNumberCom = 0 Then
                    '**ADD_ที่นี่_
                    CallNumberCom = findMaxIIndexID("CALLNUMBER")
                    strSQL = "INSERT INTO LIB_ICALLNUMBER(INDEXID, BIBID, CALLNUM, CALLNUMSORT, INITIALLETTERS, CLASSNUMBER, DECIMALNUMBER, TAGID)"
                    strSQL &= " VALUES (" & CallNumberCom & ", '" & Replace(_bibID, "'", "''") & "', '" & Replace(_subfield, "'", "''") _
                              & "', '" & Replace(dtr.Item(10).ToString, "'", "''") & "', '" & Replace(dtr.Item(1).ToString, "'", "''") & "', '" & Replace(dtr.Item(2).ToString, "'", "''") & "', '" & Replace(dtr.Item(3).ToString, "'", "''") _
                              & "', '" & Replace(_tagID, "'", "''") & "')"

                    DBE4.Execute(strSQL)

                    Dim DBError As String = DBE4.GetError
                    If DBError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 11, "2") & vbCrLf & DBError _
                                        , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' DDC path: removes subfield marks the same way as the LC path, builds a fixed-width sort key
    ''' with normalizedDC and inserts it once per record and call number text, with initial letters
    ''' and class number blank. It applies no check on the first character, so call numbers
    ''' beginning with digits or letters are both stored.
    ''' </summary>
    Private Sub addDCCallNumber(ByVal _bibID As String, ByVal _subfield As String, ByVal _tagID As String)
        Dim CallNumberCom As Integer
        Dim sort As String = ""
        _subfield = replaceText_LCCallNo(_subfield)
        'DDC Call Number Sorting
        sort = normalizedDC(_subfield)

        Dim isExistCallnumberResult As String

        strSQL = "SELECT COUNT(*) AS INDEXID FROM LIB_ICALLNUMBER"
        strSQL &= " WHERE BIBID LIKE '" & Replace(_bibID, "'", "''") & "' AND CALLNUM LIKE '" & Replace(_subfield, "'", "''") & "'"
        Dim disDCCallNumber As New DbExecute
        isExistCallnumberResult = disDCCallNumber.GetResult(strSQL)
        If isExistCallnumberResult = "" Then

            Dim errorMsg As String = disDCCallNumber.GetError
            If errorMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 12, "1") & vbCrLf & errorMsg _
                               , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        CallNumberCom = CInt(isExistCallnumberResult)

        If CallNumberCom = 0 Then
            '**ADD_ที่นี่_
            CallNumberCom = findMaxIIndexID("CALLNUMBER")
            strSQL = "INSERT INTO LIB_ICALLNUMBER(INDEXID, BIBID, CALLNUM, CALLNUMSORT, INITIALLETTERS, CLASSNUMBER, DECIMALNUMBER, TAGID)"
            strSQL &= " VALUES (" & CallNumberCom & ", '" & Replace(_bibID, "'", "''") & "', '" & Replace(_subfield, "'", "''") & "', '" & Replace(sort, "'", "''") & "', '" _
                      & "', '" & "" & "', '" & Chr(34) & "', '" & Replace(_tagID, "'", "''") & "')"

            disDCCallNumber.Execute(strSQL)

            Dim DBError As String = disDCCallNumber.GetError
            If DBError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, 12, "2") & vbCrLf & DBError _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only codes a, b, 3, 6 and 8 and character 30 are handled; any exception returns the input
    ''' trimmed and otherwise unchanged.
    ''' </summary>
    Private Function replaceText_LCCallNo(ByVal strInput As String) As String
        Try
            strInput = Replace(Replace(Replace(Replace(Replace(Replace(strInput, ChrW(31) & "a", ""), ChrW(31) & "b", " "), ChrW(31) & "3", " "), ChrW(31) & "6", " "), ChrW(31) & "8", " "), ChrW(30), "")
            strInput = Replace(strInput, "  ", " ")
            Return Trim(strInput)
        Catch ex As Exception
            Return Trim(strInput)
        End Try
    End Function
    ''' <summary>
    ''' Parses an LC-style call number with a pattern whose groups are initial letters (one to three
    ''' capitals), class number, decimal, two cutter letter and number pairs (capitals or Thai
    ''' consonants ก to ฮ) and trailing text, then adds two empty slots and builds the sort key in
    ''' slot 10. When that pattern fails, a looser one without the class-number group is tried. "HM6
    ''' .P36 1987" gives letters "HM", class "6", cutter "P" and "36", date "1987" and key "HM
    ''' 0006.0000P 3600  0000  1987".
    ''' </summary>
    Private Function normalizedLC(ByVal _input As String) As System.Collections.ArrayList
        Dim result As New System.Collections.ArrayList
        Dim i As Integer

        Dim options As System.Text.RegularExpressions.RegexOptions = System.Text.RegularExpressions.RegexOptions.None
        Dim myRegex As New System.Text.RegularExpressions.Regex("([A-Z]{1,3})\s*(\d+)\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
        Dim x As System.Text.RegularExpressions.Match = myRegex.Match(_input)
        ' A failed match exposes only group 0, so Groups.Count - 1 = 0 means the first pattern did
        ' not match.
        If x.Groups.Count - 1 = 0 Then
            Dim myRegex2 As New System.Text.RegularExpressions.Regex("([A-Zก-ฮ]{1,3})\s*\.*(\d*)\s*\.*\s*([A-Zก-ฮ]*)(\d*)\s*([A-Zก-ฮ]*)(\d*)\s*(.*)$", options)
            Dim x2 As System.Text.RegularExpressions.Match = myRegex2.Match(_input)
            For i = 0 To x2.Groups.Count - 1
                Dim xx2 As System.Text.RegularExpressions.Group = x2.Groups(i)
                result.Add(xx2.Value)
            Next

            result.Add("")
            result.Add("")
            result.Add("")
            If x2.Groups.Count - 1 = 0 Then
                result.Add(_input)
                For i = 0 To 7
                    result.Add("")
                Next

                result.Add("Input")
                i = 0
            Else

                'กรณีเลข CutterNo เป็น 1 ตัวอักษร เช่น "M5,HM1"  [B]HM6 .P36 1987
                If result(5).ToString <> "" And result(6).ToString = "" Then
                    result.Item(7) = result(5).ToString & result(7).ToString
                    result(5) = ""
                End If
                If result(5).ToString = "" And result(6).ToString <> "" Then
                    result.Item(7) = result(6).ToString & result(7).ToString
                    result(6) = ""
                End If

                'remove spacing char in CutterNo
                If result(7).ToString <> "" Then
                    result.Item(7) = result(7).ToString.Replace(" ", "")
                    'กรณีเลข CutterNo-2 เป็น 1 ตัวอักษร เช่น "M5,HM1"  [B]HM6 .P36 1987
                    If result(7).ToString.Length = 5 Then
                        result.Item(8) = result(7).ToString.Substring(1)
                        result.Item(7) = result(7).ToString.Substring(0, 1)

                    Else
                        If result(7).ToString.Length > 1 Then
                            result.Item(8) = result(7)
                            result.Item(7) = ""

                        End If

                    End If

                End If

                'มีปีพิมพ์
                If IsNumeric(result(3)) = False Then
                    'ถ้าเป็นมีปีพิมพ์ ให้เลื่อน ตำแหน่ง หากมีเลขคัดเตอร์2และ3
                    If result(3).ToString <> "" And result(4).ToString <> "" And result(5).ToString = "" Then
                        result.Item(5) = result(4).ToString
                        result.Item(4) = result(3).ToString
                        result.Item(3) = ""
                    End If
                Else
                    MessageBox.Show("2")

                End If

                'have ClassNo
                Dim pad As Char = " "c
                result.Item(10) = result(1).ToString.PadRight(3, pad) _
                                            & result(2).ToString.PadLeft(4, "0"c) & "." & result(3).ToString.PadRight(4, "0"c) _
                                            & result(4).ToString.PadRight(2, pad) & result(5).ToString.PadRight(4, "0"c) _
                                            & result(6).ToString.PadRight(2, pad) & result(7).ToString.PadRight(4, "0"c) _
                                            & result(8).ToString.PadRight(2, pad) & result(9).ToString

                i = 0
            End If
            i = 0
        Else
            For i = 0 To x.Groups.Count - 1
                Dim xx As System.Text.RegularExpressions.Group = x.Groups(i)
                result.Add(xx.Value)
            Next
            'fix error InitialLetter1 could not be separate used from CutterNo1
            result.Add("")
            result.Add("")

            'fix error CutterNo1 could not be separate used from CutterNo2
            If result(6).ToString <> "" And result(7).ToString = "" Then
                result.Item(8) = result(6).ToString & result(8).ToString
                result(6) = ""
            End If
            If result(6).ToString = "" And result(7).ToString <> "" Then
                result.Item(8) = result(7).ToString & result(8).ToString
                result(7) = ""
            End If
            'remove spacing char in CutterNo
            If result(8).ToString <> "" Then
                result.Item(8) = result(8).ToString.Replace(" ", "")
                'กรณีเลข CutterNo-2 เป็น 1 ตัวอักษร เช่น "M5,HM1"  [B]HM6 .P36 1987
                If result(8).ToString.Length = 5 Then
                    result.Item(9) = result(8).ToString.Substring(1)
                    result.Item(8) = result(8).ToString.Substring(0, 1)

                Else
                    If result(8).ToString.Length > 1 Then
                        result.Item(9) = result(8)
                        result.Item(8) = ""

                    End If

                End If
            End If


            'have ClassNo
            Dim pad2 As Char = " "c
            ' Fixed-width key: letters padded right to 3, class number zero-padded left to 4 so
            ' "0006" sorts before "0045", decimal and cutter numbers zero-padded right to 4 so
            ' they compare as fractions (".P36" before ".P4" as "3600" before "4000"), cutter
            ' letters padded to 2, then the date as is. Longer parts are not cut, so they push the
            ' later fields out of line.
            result.Item(10) = result(1).ToString.PadRight(3, pad2) _
                                        & result(2).ToString.PadLeft(4, "0"c) & "." & result(3).ToString.PadRight(4, "0"c) _
                                        & result(4).ToString.PadRight(2, pad2) & result(5).ToString.PadRight(4, "0"c) _
                                        & result(6).ToString.PadRight(2, pad2) & result(7).ToString.PadRight(4, "0"c) _
                                        & result(8).ToString.PadRight(2, pad2) & result(9).ToString

            i = 0
        End If

        Return result
    End Function

    ''' <summary>
    ''' Splits the cleaned DDC call number at spaces into class number, cutter and one trailing
    ''' part; further parts are ignored. The class number loses its dots and is zero-padded right to
    ''' 20; the cutter loses its dots, gets five zeros at each switch between letter and digit, and
    ''' is padded right to 20; the trailing part is appended unchanged. "823.912 S123" gives
    ''' "82391200000000000000" followed by "S0000012300000000000", and any exception returns the
    ''' input unchanged.
    ''' </summary>
    Private Function normalizedDC(ByVal _input As String) As String
        Dim call_no As String = ""
        Dim call_no_partRight As String = ""
        Dim call_no_partLeft As String = ""
        Dim call_no_part1 As String = ""
        Dim call_no_part2 As String = ""
        call_no_partLeft = _input
        Try
            If call_no_partLeft <> "" Then
                Dim callNoAry() As String = SplitWords2(call_no_partLeft)
                call_no_part1 = callNoAry(0)
                If callNoAry.Length > 1 Then
                    call_no_part2 = callNoAry(1)
                End If
                If callNoAry.Length > 2 Then
                    If callNoAry(2) <> "" Then
                        call_no_partRight = callNoAry(2)
                    End If
                End If

                call_no_part1 = Replace(call_no_part1, ".", "")
                If call_no_part2 <> "" Then
                    call_no_part2 = Replace(call_no_part2, ".", "")
                    Dim m1 As Integer = 0
                    Dim m2 As Integer = 0
                    Dim part2Result As String = ""
                    ' m2 starts at 0, the letter state, so a cutter that begins with a digit also
                    ' gets five zeros in front: "5S" becomes "00000500000S".
                    For i20 As Integer = 0 To call_no_part2.Length - 1
                        If IsNumeric(call_no_part2.Substring(i20, 1)) Then
                            m1 = 1
                        Else
                            m1 = 0
                        End If
                        If m1 = m2 Then
                            part2Result += call_no_part2.Substring(i20, 1)
                        Else
                            part2Result = part2Result.PadRight(part2Result.Length + 5, "0"c) & call_no_part2.Substring(i20, 1)
                            m2 = m1
                        End If
                    Next
                    call_no_part2 = part2Result.PadRight(20, "0"c) & call_no_partRight

                Else

                End If
                call_no = call_no_part1.PadRight(20, "0"c) & call_no_part2

            Else
                call_no = _input
            End If


        Catch ex As Exception
            call_no = _input
        End Try

        Return call_no
    End Function
    ''' <summary>
    ''' Splits on single spaces only, so two spaces in a row give an empty element; normalizedDC
    ''' then treats an empty second part as no cutter.
    ''' </summary>
    Private Function SplitWords2(ByVal s As String) As String()
        Return s.Split(" "c)
    End Function
End Class
