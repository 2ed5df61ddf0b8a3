' Builds and clears the derived search, display and sort data for one bibliographic record.
' insertData reads the record's MARC fields, its leader and the ISBN index policy from Oracle.
' From these it derives display values, normalized ISBN/ISSN rows and sort keys. It then writes
' lib_bibisbn, lib_bibinfo, lib_bibelement and shelf placements for shelved items inside one
' transaction. removeData deletes the lib_bibisbn and lib_bibelement rows, and updateData runs
' removeData before insertData so repeated runs do not stack ISBN rows. Subfields are read with
' regular expressions keyed on the 0x1F delimiter that precedes each one-letter subfield code.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Namespace IndexApp
    ' remark: can't acess static method across object.
    '         -> put static method to GenerateData; 2021-12-01

    Friend Class GenerateData

        ''' <summary>
        ''' Failures in every public method go to this log, prefixed with the method name and bibid,
        ''' and the method then returns False instead of throwing.
        ''' </summary>
        Private log As mylog = New mylog(mylog.logType.IndexApp)

        ''' <summary>
        ''' Working SQL text, reassigned before each statement; holds no state between calls.
        ''' </summary>
        Dim strSQL As String
        ''' <summary>
        ''' Replaced by a new DbExecute at the start of insertData and removeData, so each call
        ''' opens and closes its own connection.
        ''' </summary>
        Dim db As DbExecute

        ''' <summary>
        ''' Returns True only when every read and write committed; any exception rolls back all
        ''' writes made through ocm, logs the message and returns False.
        ''' </summary>
        Public Function insertData(bibid As String) As Boolean
            db = New DbExecute

            With db
                ' If the connection cannot be opened, nothing is written and the DbExecute error
                ' text is logged.
                If .OpenConn Then
                    Dim ocm As OracleCommand = db.Conn.CreateCommand
                    ' Every ocm command below runs under this transaction, so the ISBN inserts,
                    ' the lib_bibinfo update, the lib_bibelement merge and the shelf merges commit
                    ' or roll back together.
                    Dim otx As OracleTransaction = db.Conn.BeginTransaction()
                    ocm.Transaction = otx
                    Dim odr As OracleDataReader

                    Try
                        '
                        ' get bib marc record
                        '
                        Dim rsSbukuBib As New dsCatalog.MARCDataTable

                        ' Loads every MARC field of the record into an in-memory table; all later
                        ' field lookups query this table instead of the database.
                        strSQL = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:bibid "
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            ' The Oracle parameters in this method are added in the same order as
                            ' their placeholders appear in the SQL. OracleCommand binds by
                            ' position unless BindByName is set, so that order must be kept.
                            .Parameters.Add(":bibid", bibid)
                            odr = .ExecuteReader
                        End With
                        Dim rsMarc As dsCatalog.MARCRow
                        While odr.Read
                            rsMarc = rsSbukuBib.NewMARCRow
                            rsMarc.TagID = odr.Item("tagid").ToString
                            rsMarc.Indicator1 = odr.Item("indicator1").ToString
                            rsMarc.Indicator2 = odr.Item("indicator2").ToString
                            rsMarc.Subfield = odr.Item("subfield").ToString
                            rsSbukuBib.AddMARCRow(rsMarc)
                        End While
                        odr.Close()


                        ' Stays Unknown when the record has no leader row; it is stored as its
                        ' integer value in lib_bibinfo.mattypeid.
                        Dim mattypeid As MaterialType = MaterialType.Unknown

                        '
                        ' get leader (position 6 and 7) at lib_bibleader
                        '
                        strSQL = "select leader from lib_bibleader where bibid=:bibid"
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            .Parameters.Add(":bibid", bibid)
                            odr = .ExecuteReader
                        End With
                        If odr.HasRows Then
                            odr.Read()
                            ' Mid is 1-based, so positions 7 and 8 are leader bytes 06 and 07 in
                            ' MARC's zero-based numbering.
                            mattypeid = Material.getMatType(Mid(odr.Item("leader").ToString, 7, 1), Mid(odr.Item("leader").ToString, 8, 1))
                            odr.Close()
                        End If
                        '
                        ' end get leader

                        Dim ipolicy As New List(Of IndexPolicy)
                        ' Only ISBN-type policy rows are loaded, so each IdxType parse below
                        ' receives the same text; a policy row lists a tag and the subfield codes
                        ' to read from it.
                        strSQL = "select type, tagid, subfield from lib_ipolicy where type='ISBN' "
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            odr = .ExecuteReader
                        End With
                        While odr.Read
                            Dim ip As New IndexPolicy
                            ip.tagid = odr.Item("tagid").ToString
                            ip.subfield = odr.Item("subfield").ToString
                            ip.type = CType(System.Enum.Parse(GetType(IdxType), odr.Item("type").ToString), IdxType)
                            ipolicy.Add(ip)
                        End While
                        odr.Close()

                        '
                        ' collect parameter
                        '
                        Dim patt As String = "[\p{P}\p{S}\s]" ' marc punctuation, symbol, spaces
                        ' Anchored at the start, so only a leading English article followed by
                        ' whitespace is removed; it is applied to lowercased text except for
                        ' editions.
                        Dim pattArticle As String = "^((a\s)|(an\s)|(the\s))"
                        Dim pattMaterialDesignation As String = "[่้๊๋์]"

                        Dim strTitle As String = ""
                        Dim strSortTitle As String = ""

                        '
                        ' get 245
                        '
                        Dim rs_x As dsCatalog.MARCRow
                        Dim rsRows As IEnumerable(Of dsCatalog.MARCRow)
                        ' Only the first 245 row read is used; without a 245 both title values
                        ' stay empty.
                        rs_x = rsSbukuBib.AsEnumerable.FirstOrDefault(Function(o) o.TagID = "245")
                        Dim strTitle2 As String
                        Dim strSortTitle2 As String

                        If Not rs_x Is Nothing Then
                            '
                            ' get strTitle
                            '
                            ' A field stored with its terminator (the merge, the offline import) shows without it.
                            strTitle = Regex.Replace(rs_x.Subfield.Replace(ChrW(30), ""), "\x1F.", " ")
                            strTitle = Regex.Replace(strTitle, "\s{2,}", " ").Trim
                            '
                            ' get strSortTitle
                            '
                            strTitle2 = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                            If strTitle2 = "" Then
                                ' A missing subfield becomes "-" so that the concatenated key
                                ' still has a placeholder; it is added after the patt strip and
                                ' survives.
                                strTitle2 = "-"
                            Else
                                ' Example: $a "The cat /" lowercases to "the cat /", loses "the ",
                                ' and the patt strip gives "cat".
                                strTitle2 = Regex.Replace(strTitle2.ToLower, pattArticle, "")
                                strTitle2 = Regex.Replace(strTitle2, pattMaterialDesignation, "")
                                strTitle2 = Regex.Replace(strTitle2, patt, "")
                            End If

                            strSortTitle2 = Regex.Match(rs_x.Subfield, "(?<=\x1F[b])[^\p{C}]+").ToString
                            If strSortTitle2 = "" Then
                                strSortTitle2 = "-"
                            Else
                                strSortTitle2 = Regex.Replace(strSortTitle2.ToLower, pattArticle, "")
                                strSortTitle2 = Regex.Replace(strSortTitle2, pattMaterialDesignation, "")
                                strSortTitle2 = Regex.Replace(strSortTitle2, patt, "")
                            End If

                            ' Example: $a "The cat /" with no $b gives the sort title "cat-".
                            strSortTitle = strTitle2 & strSortTitle2
                        End If
                        '
                        ' end get sort title
                        '

                        '
                        ' get author
                        '
                        Dim strAuthor As String = ""
                        Dim strSortAuthor As String = ""

                        ' Takes the first row read whose tag is 100, 110, 111 or 130; the Select
                        ' below builds the sort author from different subfields for each of these
                        ' tags.
                        rs_x = rsSbukuBib.AsEnumerable.FirstOrDefault(Function(o) o.TagID = "100" OrElse o.TagID = "110" OrElse o.TagID = "111" OrElse o.TagID = "130")
                        Dim strAuthor2 As String
                        Dim strSortAuthor2 As String
                        Dim strAuthor110a As String, strAuthor110n As String
                        Dim strAuthor111a As String, strAuthor111n As String, strAuthor111d As String, strAuthor111c As String
                        Dim strAuthor130a As String
                        If Not rs_x Is Nothing Then
                            ' The displayed author is the first $a with surrounding spaces and
                            ' dots trimmed, whichever of the four tags was found.
                            strAuthor = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim({" "c, "."c})
                            '
                            ' get strSortAuthor
                            '
                            Select Case rs_x.TagID
                                Case "100"
                                    strAuthor2 = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                                    If strAuthor2 = "" Then
                                        strAuthor2 = "-"
                                    Else
                                        strAuthor2 = Regex.Replace(strAuthor2.ToLower, pattMaterialDesignation, "")
                                        strAuthor2 = Regex.Replace(strAuthor2, patt, "")
                                    End If

                                    strSortAuthor2 = Regex.Match(rs_x.Subfield, "(?<=\x1F[c])[^\p{C}]+").ToString
                                    If strSortAuthor2 = "" Then
                                        strSortAuthor2 = "-"
                                    Else
                                        strSortAuthor2 = Regex.Replace(strSortAuthor2.ToLower, pattMaterialDesignation, "")
                                        strSortAuthor2 = Regex.Replace(strSortAuthor2, patt, "")
                                    End If

                                    ' A 100 field sorts on $a followed by $c, each lowercased and
                                    ' stripped, with "-" for a missing part.
                                    strSortAuthor = strAuthor2 & strSortAuthor2
                                Case "110"
                                    strAuthor110a = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                                    If strAuthor110a = "" Then
                                        strAuthor110a = "-"
                                    Else
                                        strAuthor110a = Regex.Replace(strAuthor110a.ToLower, pattMaterialDesignation, "")
                                        strAuthor110a = Regex.Replace(strAuthor110a, patt, "")
                                    End If

                                    ' Despite the variable name, this reads subfield $b of the 110
                                    ' field.
                                    strAuthor110n = Regex.Match(rs_x.Subfield, "(?<=\x1F[b])[^\p{C}]+").ToString
                                    If strAuthor110n = "" Then
                                        strAuthor110n = "-"
                                    Else
                                        strAuthor110n = Regex.Replace(strAuthor110n.ToLower, pattMaterialDesignation, "")
                                        strAuthor110n = Regex.Replace(strAuthor110n, patt, "")
                                    End If

                                    strSortAuthor = strAuthor110a & strAuthor110n
                                Case "111"
                                    strAuthor111a = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                                    If strAuthor111a = "" Then
                                        strAuthor111a = "-"
                                    Else
                                        strAuthor111a = Regex.Replace(strAuthor111a.ToLower, pattMaterialDesignation, "")
                                        strAuthor111a = Regex.Replace(strAuthor111a, patt, "")
                                    End If

                                    strAuthor111n = Regex.Match(rs_x.Subfield, "(?<=\x1F[n])[^\p{C}]+").ToString
                                    If strAuthor111n = "" Then
                                        strAuthor111n = "-"
                                    Else
                                        strAuthor111n = Regex.Replace(strAuthor111n.ToLower, pattMaterialDesignation, "")
                                        strAuthor111n = Regex.Replace(strAuthor111n, patt, "")
                                    End If

                                    strAuthor111d = Regex.Match(rs_x.Subfield, "(?<=\x1F[d])[^\p{C}]+").ToString
                                    If strAuthor111d = "" Then
                                        strAuthor111d = "-"
                                    Else
                                        strAuthor111d = Regex.Replace(strAuthor111d.ToLower, pattMaterialDesignation, "")
                                        strAuthor111d = Regex.Replace(strAuthor111d, patt, "")
                                    End If

                                    strAuthor111c = Regex.Match(rs_x.Subfield, "(?<=\x1F[c])[^\p{C}]+").ToString
                                    If strAuthor111c = "" Then
                                        strAuthor111c = "-"
                                    Else
                                        strAuthor111c = Regex.Replace(strAuthor111c.ToLower, pattMaterialDesignation, "")
                                        strAuthor111c = Regex.Replace(strAuthor111c, patt, "")
                                    End If

                                    ' A 111 field sorts on $a, $n, $d and $c in that order, each
                                    ' defaulting to "-".
                                    strSortAuthor = strAuthor111a & strAuthor111n & strAuthor111d & strAuthor111c
                                Case "130"
                                    ' Unlike the other tags, a 130 has no "-" default, so a
                                    ' missing $a gives an empty sort author.
                                    strAuthor130a = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString

                                    strAuthor130a = Regex.Replace(strAuthor130a.ToLower, pattMaterialDesignation, "")
                                    strAuthor130a = Regex.Replace(strAuthor130a, patt, "")

                                    strSortAuthor = strAuthor130a
                            End Select
                            '
                            ' end get sort author
                            '

                        End If
                        '
                        ' end get author
                        '

                        '
                        ' get edition
                        '
                        Dim strEdition As String = ""
                        Dim ListOfStrEditionSort As New List(Of String)

                        rsRows = rsSbukuBib.AsEnumerable.Where(Function(o) o.TagID = "250")
                        If rsRows.Count > 0 Then
                            ' The displayed edition comes from $a of the first 250 only; the loop
                            ' below collects a sort value from every 250 whose $a is not empty.
                            strEdition = Regex.Match(rsRows.ElementAtOrDefault(0).Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim({" "c, "."c})
                            For Each rs_x In rsRows
                                Dim temp_strEditionSort As String = Regex.Match(rs_x.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim({" "c, "."c})
                                If temp_strEditionSort <> "" Then
                                    ' pattArticle is applied here to the text as stored, without
                                    ' lowercasing it first.
                                    temp_strEditionSort = Regex.Replace(temp_strEditionSort, pattArticle, "")
                                    temp_strEditionSort = Regex.Replace(temp_strEditionSort, pattMaterialDesignation, "")
                                    temp_strEditionSort = Regex.Replace(temp_strEditionSort, patt, "")
                                    ListOfStrEditionSort.Add(temp_strEditionSort)
                                End If

                            Next
                        End If

                        Dim ListOfstrPub As New List(Of String)
                        Dim strPub As String = ""
                        Dim strPubyear As String = ""
                        rsRows = rsSbukuBib.AsEnumerable.Where(Function(o) o.TagID = "260")
                        If rsRows.Count > 0 Then
                            ' Publisher display comes from $a and the displayed year from $c of
                            ' the first 260, both trimmed of spaces and dots.
                            strPub = Regex.Match(rsRows.ElementAtOrDefault(0).Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim({" "c, "."c})
                            strPubyear = Regex.Match(rsRows.ElementAtOrDefault(0).Subfield, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim({" "c, "."c})
                            For Each rs_x In rsRows
                                Dim temp_strPubyear As String = Regex.Match(rs_x.Subfield, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim({" "c, "."c})

                                If temp_strPubyear <> "" Then
                                    ' Keeps only the first four-digit run, or three digits plus
                                    ' one following character. Example: "c1999" gives "1999", and
                                    ' "198-?" gives "198-". If neither occurs, an empty string is
                                    ' added.
                                    temp_strPubyear = Regex.Match(temp_strPubyear, "(\d{4})|(\d{3}.?)").ToString
                                    ListOfstrPub.Add(temp_strPubyear)
                                End If

                            Next
                        End If

                        Dim ListOfstrIsbn As New List(Of String)
                        Dim ListOfstrIsbnNormal As New List(Of String)
                        Dim ListOfstrIssn As New List(Of String)
                        Dim ListOfstrIssnNormal As New List(Of String)

                        For Each ip As IndexPolicy In ipolicy
                            ' Collects every row carrying the policy's tag, so repeated 020 or 022
                            ' fields each contribute their matching subfields.
                            rsRows = rsSbukuBib.AsEnumerable.Where(Function(o) o.TagID = ip.tagid)
                            If rsRows.Count = 0 Then
                                Continue For
                            End If
                            Dim patt_isbn As String = ""
                            If ip.subfield.ToLower = "all" Then
                                patt_isbn = "(?<=\x1F.)[^\p{C}]+"
                            Else
                                ' Builds a character class from the policy's codes with spaces
                                ' removed. Example: "a z" gives "[az]", and IgnoreCase also lets
                                ' "A" match.
                                patt_isbn = "(?<=\x1F[" & ip.subfield.Replace(" ", "") & "])[^\p{C}]+"
                            End If

                            For Each rs_x In rsRows

                                Dim matchIsbn As MatchCollection = Regex.Matches(rs_x.Subfield, patt_isbn, RegexOptions.IgnoreCase)

                                ' Regex.Matches returns an empty collection when nothing matches,
                                ' so the inner loop then simply does not run.
                                If matchIsbn Is Nothing Then
                                    Continue For
                                End If

                                For Each m As Match In matchIsbn
                                    If m.Value.Trim = "" Then
                                        Continue For
                                    ElseIf rs_x.TagID = "020" Then
                                        ' The raw and normalized ISBN lists grow in step, so the
                                        ' same index refers to the same ISBN when the rows are
                                        ' inserted.
                                        ListOfstrIsbn.Add(m.Value)

                                        Dim temp_strIsbn As String = IsnFormat.Format(m.Value)
                                        ' The formatted value is compacted with patt before the
                                        ' 13-digit conversion.
                                        Dim isbn_x2 As String = Regex.Replace(temp_strIsbn, patt, "")
                                        temp_strIsbn = IsnFormat.convert10to13(isbn_x2).Trim
                                        ListOfstrIsbnNormal.Add(temp_strIsbn)

                                    Else
                                        ' Every policy tag other than 020 is treated as ISSN, and
                                        ' its rows are inserted below under tag 022 whatever the
                                        ' source tag was.
                                        ListOfstrIssn.Add(m.Value)
                                        Dim issn2 As String = IsnFormat.Format(m.Value)
                                        ListOfstrIssnNormal.Add(issn2)
                                    End If
                                Next
                            Next

                        Next

                        '
                        ' get lang
                        '
                        Dim strLang As String = ""
                        Dim field008 As dsCatalog.MARCRow

                        field008 = rsSbukuBib.AsEnumerable.FirstOrDefault(Function(o) o.TagID = "008")
                        If field008 IsNot Nothing Then
                            ' Mid is 1-based, so this takes 008 bytes 35 to 37, the MARC language
                            ' code; a shorter 008 yields a shorter or empty string.
                            strLang = Mid(field008.Subfield, 36, 3)
                        End If

                        '
                        ' get call no
                        '
                        Dim dt As DataTable
                        Dim strcallno As String = ""
                        Dim rsno As dsCatalog.MARCRow = Nothing
                        ' Call number tags are tried in ascending tag order, and the first tag
                        ' present in the record supplies the call number.
                        strSQL = "select distinct tagid from lib_ipolicy where type in('CALLNO', 'CALLLOCAL', 'CALLNODC', 'CALLNONLM') order by tagid"
                        dt = db.GetRows(strSQL)
                        For Each dr As DataRow In dt.Rows
                            rsno = rsSbukuBib.FirstOrDefault(Function(o) o.TagID = dr.Item("tagid").ToString)
                            If Not rsno Is Nothing Then
                                ' Only the first row with that tag is used.
                                strcallno = replaceText_LCCallNo(rsno.Subfield)
                                Exit For
                            End If
                        Next
                        '-------------------------------------------------------------------------

                        '
                        ' insert isbn
                        '
                        For i As Integer = 0 To ListOfstrIsbn.Count - 1
                            strSQL = "insert into lib_bibisbn(bibid, tagid, isbnissn, normalisbnissn) "
                            strSQL &= "values(:BibID, :TagID, :ISN, :Normal)"
                            With ocm
                                .CommandText = strSQL
                                .Parameters.Clear()
                                .Parameters.Add(":BibID", bibid)
                                ' Tag is fixed to 020 because this list was filled only from 020
                                ' fields.
                                .Parameters.Add(":TagID", "020")
                                .Parameters.Add(":ISN", ListOfstrIsbn.Item(i))
                                .Parameters.Add(":Normal", ListOfstrIsbnNormal.Item(i))
                                .ExecuteNonQuery()
                            End With
                        Next
                        '
                        ' insert issn
                        '
                        For i As Integer = 0 To ListOfstrIssn.Count - 1
                            strSQL = "insert into lib_bibisbn(bibid, tagid, isbnissn, normalisbnissn) "
                            strSQL &= "values(:BibID, :TagID, :ISN, :Normal)"
                            With ocm
                                .CommandText = strSQL
                                .Parameters.Clear()
                                .Parameters.Add(":BibID", bibid)
                                .Parameters.Add(":TagID", "022")
                                .Parameters.Add(":ISN", ListOfstrIssn.Item(i))
                                .Parameters.Add(":Normal", ListOfstrIssnNormal.Item(i))
                                .ExecuteNonQuery()
                            End With
                        Next

                        '
                        ' update lib_bibinfo
                        '
                        strSQL = "update lib_bibinfo set title=:title, author=:author, publisher=:publisher, pubbeyear=:pubbeyear "
                        strSQL &= ", edition=:edition, mattypeid=:mattypeid, lang=:lang, callnumber=:callnumber where bibid=:bibid "

                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            .Parameters.Add(":title", strTitle)
                            .Parameters.Add(":author", strAuthor)
                            .Parameters.Add(":publisher", strPub)
                            .Parameters.Add(":pubbeyear", strPubyear)
                            .Parameters.Add(":edition", strEdition)
                            ' The enum's integer value is sent as text.
                            .Parameters.Add(":mattypeid", CInt(mattypeid).ToString)
                            .Parameters.Add(":lang", strLang)
                            .Parameters.Add(":callnumber", strcallno)
                            .Parameters.Add(":bibid", bibid)
                            .ExecuteNonQuery()
                        End With

                        '
                        ' insert sort data
                        ' 

                        ' edition -->  "{Edition X}{ Edition Y}...."
                        strEdition = ""
                        ' Empty when no 250 had an $a, in which case an empty edition key is
                        ' stored.
                        If ListOfStrEditionSort.Count > 0 Then
                            ListOfStrEditionSort.Sort()
                            ' Example: 250 $a values "2nd ed." and "Rev. ed." were compacted to
                            ' "2nded" and "Reved" and are sorted to "{2nded}{Reved}".
                            strEdition = "{" & String.Join("}{", ListOfStrEditionSort.ToArray) & "}"
                        End If


                        ' publication --> "{Publication X}{Publication Y}...."
                        strPubyear = ""
                        If ListOfstrPub.Count > 0 Then
                            ListOfstrPub.Sort()
                            ' Example: $c values "2005" and "c1999" give "{1999}{2005}". The sort
                            ' is by string, not by number.
                            strPubyear = "{" & String.Join("}{", ListOfstrPub.ToArray) & "}"
                        End If


                        ' Upsert keyed on bibid. The update and insert branches use separately
                        ' named parameters, each added once in placeholder order, so every
                        ' placeholder gets its own positional value.
                        strSQL = "merge into lib_bibelement using dual on (bibid=:cbibid) "
                        strSQL &= "when matched then update set title=:utitle, author=:uauthor, edition=:uedition, publication=:upublication "
                        strSQL &= "when not matched then insert(bibid, title, author, edition, publication) "
                        strSQL &= "values(:ibibid, :ititle, :iauthor, :iedition, :ipublication)"
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()

                            .Parameters.Add(":cbibid", bibid)
                            .Parameters.Add(":utitle", strSortTitle)
                            .Parameters.Add(":uauthor", strSortAuthor)
                            .Parameters.Add(":uedition", strEdition)
                            .Parameters.Add(":upublication", strPubyear)

                            .Parameters.Add(":ibibid", bibid)
                            .Parameters.Add(":ititle", strSortTitle)
                            .Parameters.Add(":iauthor", strSortAuthor)
                            .Parameters.Add(":iedition", strEdition)
                            .Parameters.Add(":ipublication", strPubyear)
                            .ExecuteNonQuery()
                        End With

                        ' end update sort data
                        ' 


                        '
                        ' update item on shelf
                        '
                        strSQL = "select itemid, a.itemstatusid, callnosort, unitsort, copysort from lib_item a, lib_itemstatus b where a.itemstatusid=b.itemstatusid and bibid=:bibid and bookshelfflag=1 "
                        dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid))
                        ' A Nothing result skips all shelf placement.
                        If Not dt Is Nothing Then
                            Dim shlfstatus As String = ""

                            strSQL = "select shelfid, callnostartsort, unitstartsort, copystartsort, callnoendsort, unitendsort, copyendsort "
                            strSQL &= "from lib_invbookshelf d, "
                            strSQL &= "(select locationid, itemclassid, collectionid, callnosort from lib_item where itemid=:itemid) a, "
                            strSQL &= "(select floorid, locationid from lib_invfloor where floorstatus=1) b, "
                            strSQL &= "(select invbcid, floorid, itemclassid, collectionid from lib_invbookcase where invbcstatus=1) c "
                            ' Candidate shelves must be active, on an active floor in the item's
                            ' location and in an active bookcase of the item's class and
                            ' collection, with the item's callnosort inside the shelf's call
                            ' number range. The full three-part range check is done in code below.
                            strSQL &= "where b.floorid=c.floorid and c.invbcid=d.invbcid and callnosort between callnostartsort and callnoendsort "
                            strSQL &= "and a.locationid=b.locationid and a.itemclassid=c.itemclassid and a.collectionid=c.collectionid and shelfstatus=1 "

                            For Each dr As DataRow In dt.Rows
                                Dim dtshelf As DataTable = db.GetRows(strSQL, New SQLParam(":itemid", dr("itemid").ToString))
                                If Not dtshelf Is Nothing AndAlso dtshelf.Rows.Count > 0 Then
                                    For Each drshelf As DataRow In dtshelf.Rows
                                        ' The item is placed on the first candidate shelf where
                                        ' its (callno, unit, copy) triple is at or after the shelf
                                        ' start and at or before the shelf end; Exit For then
                                        ' stops searching shelves for that item.
                                        If InvItemCompare(dr.Item("callnosort").ToString, dr.Item("unitsort").ToString, dr.Item("copysort").ToString, _
                                            drshelf.Item("callnostartsort").ToString, drshelf.Item("unitstartsort").ToString, drshelf.Item("copystartsort").ToString) >= 0 Then
                                            If InvItemCompare(dr.Item("callnosort").ToString, dr.Item("unitsort").ToString, dr.Item("copysort").ToString, _
                                            drshelf.Item("callnoendsort").ToString, drshelf.Item("unitendsort").ToString, drshelf.Item("copyendsort").ToString) <= 0 Then
                                                ' Status ids 2, 6 and 30 record the placement with
                                                ' status "0"; every other status records "1".
                                                Select Case dr.Item("itemstatusid").ToString
                                                    Case "2", "6", "30"
                                                        shlfstatus = "0"
                                                    Case Else
                                                        shlfstatus = "1"
                                                End Select
                                                ' update inv_bookshelfitem
                                                Dim strMergeSQL As String = "merge into lib_invitemonshelf using dual on (itemid=:m_itemid) "
                                                strMergeSQL &= "when matched then update set shelfid=:u_shelfid, status=:u_status "
                                                strMergeSQL &= "when not matched then insert(itemid, shelfid, status) values(:i_itemid, :i_shelfid, :i_status)"
                                                With ocm
                                                    .CommandText = strMergeSQL
                                                    .Parameters.Clear()

                                                    .Parameters.Add(":m_itemid", dr.Item("itemid").ToString)
                                                    .Parameters.Add(":u_shelfid", drshelf.Item("shelfid").ToString)
                                                    .Parameters.Add(":u_status", shlfstatus)
                                                    .Parameters.Add(":i_itemid", dr.Item("itemid").ToString)
                                                    .Parameters.Add(":i_shelfid", drshelf.Item("shelfid").ToString)
                                                    .Parameters.Add(":i_status", shlfstatus)
                                                    .ExecuteNonQuery()
                                                End With
                                                ' end update inv_bookshelfitem
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                        ' end update inv_bookshelfitem


                        otx.Commit()
                        ' The connection is closed only after the commit; the Catch branch closes
                        ' it after rolling back.
                        .CloseConn()

                    Catch ex As Exception
                        otx.Rollback()
                        .CloseConn()
                        log.Log(String.Format("insertData({0}) - {1}", bibid, ex.Message))
                        Return False
                    End Try
                Else
                    log.Log(String.Format("insertData({0}) - {1}", bibid, .GetError))
                    Return False
                End If
            End With

            Return True
        End Function

        ''' <summary>
        ''' Compares two (call number, unit, copy) triples in that order with a case-insensitive
        ''' ordinal comparison and returns negative, zero or positive. The parameter names say start
        ''' and end, but any two triples can be passed. Example: ("QA76","1","c.2") against
        ''' ("qa76","1","c.1") ties on the first two parts and returns a positive value from the
        ''' copy part. Because the comparison is ordinal, "10" sorts before "9".
        ''' </summary>
        Private Function InvItemCompare(ByVal callnostart As String, ByVal unitstart As String, ByVal copystart As String, ByVal callnoend As String, _
                                    ByVal unitend As String, ByVal copyend As String) As Integer
            Dim cinsensitive As StringComparer = StringComparer.OrdinalIgnoreCase

            If cinsensitive.Compare(callnostart, callnoend) = 0 Then
                If cinsensitive.Compare(unitstart, unitend) = 0 Then
                    Return cinsensitive.Compare(copystart, copyend)
                Else
                    Return cinsensitive.Compare(unitstart, unitend)
                End If
            Else
                Return cinsensitive.Compare(callnostart, callnoend)
            End If
        End Function

        ''' <summary>
        ''' The removal commits in its own transaction before insertData starts a new one, so if
        ''' insertData fails the record is left with no lib_bibisbn or lib_bibelement rows and
        ''' lib_bibinfo keeps its earlier values. Returns False at the first failing step.
        ''' </summary>
        Public Function updateData(bibid As String) As Boolean

            If Not removeData(bibid) Then
                Return False
            End If

            If Not insertData(bibid) Then
                Return False
            End If


            Return True
        End Function

        ''' <summary>
        ''' Deletes the record's ISBN/ISSN rows and its sort row together under one transaction.
        ''' lib_bibinfo and shelf placements are left untouched.
        ''' </summary>
        Public Function removeData(bibid As String) As Boolean
            db = New DbExecute

            With db
                If .OpenConn Then
                    Dim ocm As OracleCommand = db.Conn.CreateCommand
                    Dim otx As OracleTransaction = db.Conn.BeginTransaction()
                    ocm.Transaction = otx

                    Try
                        strSQL = "delete from lib_bibisbn where bibid=:bibid "
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            .Parameters.Add(":bibid", bibid)
                            .ExecuteNonQuery()
                        End With

                        strSQL = "delete from lib_bibelement where bibid=:bibid "
                        With ocm
                            .CommandText = strSQL
                            .Parameters.Clear()
                            .Parameters.Add(":bibid", bibid)
                            .ExecuteNonQuery()
                        End With

                        otx.Commit()
                        .CloseConn()
                    Catch ex As Exception
                        otx.Rollback()
                        .CloseConn()
                        log.Log(String.Format("removeData({0}) - {1}", bibid, ex.Message))
                        Return False
                    End Try
                Else
                    log.Log(String.Format("removeData({0}) - {1}", bibid, .GetError))
                    Return False
                End If
            End With

            Return True
        End Function

        ''' <summary>
        ''' Sub fields $a and $b are made uppercase and put before the other sub fields; sub field codes become spaces.
        ''' </summary>
        ''' <param name="strInput">MARC's sub field input.</param>
        ''' <returns>Return sub field string after made some replacement.</returns>
        Private Function replaceText_LCCallNo(ByVal strInput As String) As String
            Dim tmpText1 As String = Regex.Replace(strInput, "\x1F[^ab][^\p{C}]+", " ").ToUpper
            Dim tmpText2 As String = Regex.Replace(strInput, "\x1F[ab][^\p{C}]+", " ")

            ' Example: 0x1F "aqa76" 0x1F "b.v5" 0x1F "cnote" gives tmpText1 with "QA76" and ".V5"
            ' still delimited and tmpText2 with only the $c part. After joining, replacing the
            ' codes and collapsing spaces, the result is "QA76 .V5 note".
            strInput = tmpText1 & tmpText2
            strInput = Regex.Replace(strInput, "\x1F.", " ")
            ' Collapses the runs of spaces left by removed subfields and codes; Trim then drops
            ' the leading space that the first code leaves.
            strInput = Regex.Replace(strInput, "\s{2,}", " ")

            Return strInput.Trim()
        End Function

    End Class

End Namespace
