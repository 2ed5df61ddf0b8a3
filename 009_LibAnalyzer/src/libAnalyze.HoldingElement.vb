' Turns MARC records held as dsSerial.MARCDataTable rows into a normalized BibElement and rebuilds
' a MARC record string from the same rows. getElementH reads the local ID tag, ISBN (020), ISSN
' (022), title (245), main entry (100/110/111/130), edition (250) and date (260/264). Most values
' are lowercased and lose punctuation, symbols, whitespace and Thai marks, so differently typed
' copies of one record produce equal strings. regenMarcH removes the leader row from the table it
' is given, sorts the remaining rows with MARCRowCompareH, writes a directory and the field data,
' and patches the leader's length and base address.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class libAnalyze


#Region "Harvard"

    ''' <summary>
    ''' err is replaced by a fresh list on every call. Any exception stops extraction at that point,
    ''' so the returned BibData holds only the elements filled before the failure, and the message
    ''' is recorded once.
    ''' </summary>
    Public Function getElementH(ByVal marcDict As dsSerial.MARCDataTable, ByRef err As List(Of String)) As BibElement
        Dim IsOK As Boolean = True
        Dim BibData As New BibElement

        ' Matches any single punctuation, symbol or whitespace character; removing them all gives
        ' compact keys, e.g. "978-0 12" becomes "978012".
        Dim splt_pattern As String = "[\p{P}\p{S}\s]"
        ' Removes a leading "a", "an" or "the" followed by whitespace, and only works after
        ' ToLower because the pattern is lowercase.
        Dim title_pattern As String = "^((a\s)|(an\s)|(the\s))"
        ' A character class of Thai marks, which are deleted before comparison so spelling
        ' variants in those marks still match.
        Dim thai_pattern As String = "[่้๊๋์]"

        err = New List(Of String)
        Try
            ' The LINQ query is lazy, so Count and the index both run it again over marcDict.
            Dim lookupDatas = From o As dsSerial.MARCRow In marcDict
                              Where o.TagID = libConfig.LocalBibTag

            Dim firstL As String
            If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then
                firstL = lookupDatas(0).Subfield
                ' Tags are compared as strings. Tags above "009" are data fields whose $-subfields
                ' must be picked out, while control fields keep their whole content; e.g. "001"
                ' keeps the full Subfield.
                If libConfig.LocalBibTag > "009" Then
                    ' The lookbehind takes text after the 0x1F subfield delimiter plus any code
                    ' listed in LocalBibSubfield, up to the next control character.
                    firstL = Regex.Match(firstL, "(?<=\x1F[" & libConfig.LocalBibSubfield & "])[^\p{C}]+").ToString
                    If firstL <> "" Then firstL = Regex.Replace(firstL, splt_pattern, "")
                End If
                BibData.BibID = firstL
            End If

            'isbn
            lookupDatas = From o As dsSerial.MARCRow In marcDict
                          Where o.TagID = "020"

            If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then

                For Each lookUpString As String In (From o As dsSerial.MARCRow In lookupDatas
                                                    Select o.Subfield)

                    ' Only $a is used, and a field that also carries $z is skipped entirely.
                    Dim elemdata As String = Regex.Match(lookUpString, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    Dim elemz As String = Regex.Match(lookUpString, "(?<=\x1F[z])[^\p{C}]+").ToString.Trim
                    If elemdata <> "" AndAlso elemz = "" Then
                        Dim IsbnO As String = elemdata
                        elemdata = Isbn.formatISBN(elemdata)
                        ' Lowercasing before stripping keeps a check character such as "X"
                        ' consistent as "x" in the key passed to convert10to13.
                        Dim cacheisbn As String = Regex.Replace(elemdata.ToLower, splt_pattern, "")
                        elemdata = Isbn.convert10to13(cacheisbn)
                        BibData.Isbn.Add(New IsnFormat With {.OriginalData = IsbnO, .NormalForm = elemdata})
                    End If
                Next
            End If

            'issn
            lookupDatas = From o As dsSerial.MARCRow In marcDict
                          Where o.TagID = "022"

            If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then

                For Each lookUpString As String In (From o As dsSerial.MARCRow In lookupDatas
                                                    Select o.Subfield)

                    Dim elemdata As String = Regex.Match(lookUpString, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    Dim elemz As String = Regex.Match(lookUpString, "(?<=\x1F[z])[^\p{C}]+").ToString.Trim
                    If elemdata <> "" AndAlso elemz = "" Then
                        Dim issnO As String = elemdata
                        ' ISSNs pass through Isbn.formatISBN only, with no lowercasing, stripping
                        ' or conversion, unlike ISBNs.
                        elemdata = Isbn.formatISBN(elemdata)
                        BibData.Issn.Add(New IsnFormat With {.OriginalData = issnO, .NormalForm = elemdata})
                    End If
                Next
            End If

            'title
            lookupDatas = From o As dsSerial.MARCRow In marcDict
                          Where o.TagID = "245"

            If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then
                ' Only the first 245 field is read.
                Dim marcL As String = lookupDatas(0).Subfield
                Dim titleA As String = Regex.Match(marcL, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                ' A missing part becomes "-" so the key still shows which part was absent.
                ' Example: $a "The Cat :" $b "a tale" gives "cat" & "tale" = "cattale", and
                ' without $b it gives "cat-".
                If titleA = "" Then
                    titleA = "-"
                Else
                    titleA = Regex.Replace(titleA.ToLower, title_pattern, "")
                    titleA = Regex.Replace(titleA, thai_pattern, "")
                    titleA = Regex.Replace(titleA, splt_pattern, "")
                End If
                Dim titleB As String = Regex.Match(marcL, "(?<=\x1F[b])[^\p{C}]+").ToString.Trim
                If titleB = "" Then
                    titleB = "-"
                Else
                    titleB = Regex.Replace(titleB.ToLower, title_pattern, "")
                    titleB = Regex.Replace(titleB, thai_pattern, "")
                    titleB = Regex.Replace(titleB, splt_pattern, "")
                End If

                BibData.Title = titleA & titleB
            End If

            'author
            For Each checkTAG As String In {"100", "110", "111", "130"}
                ' Tags are tried in the order 100, 110, 111, 130, and each one found overwrites
                ' Author, so the last present tag wins. 130 replaces it only when its $a is
                ' non-empty.
                lookupDatas = From o As dsSerial.MARCRow In marcDict
                              Where o.TagID = checkTAG

                If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then
                    Dim marcL As String = lookupDatas(0).Subfield
                    Select Case checkTAG
                        Case "100"
                            ' For 100 the key is $a then $c, each cleaned or replaced by "-".
                            Dim author_a As String = Regex.Match(marcL, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            If author_a = "" Then
                                author_a = "-"
                            Else
                                author_a = Regex.Replace(author_a.ToLower, thai_pattern, "")
                                author_a = Regex.Replace(author_a, splt_pattern, "")
                            End If
                            Dim author_b As String = Regex.Match(marcL, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim
                            If author_b = "" Then
                                author_b = "-"
                            Else
                                author_b = Regex.Replace(author_b.ToLower, thai_pattern, "")
                                author_b = Regex.Replace(author_b, splt_pattern, "")
                            End If
                            BibData.Author = author_a & author_b
                        Case "110"
                            Dim author_a As String = Regex.Match(marcL, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            If author_a = "" Then
                                author_a = "-"
                            Else
                                author_a = Regex.Replace(author_a.ToLower, thai_pattern, "")
                                author_a = Regex.Replace(author_a, splt_pattern, "")
                            End If
                            ' For 110 the second part is $b rather than $c.
                            Dim author_b As String = Regex.Match(marcL, "(?<=\x1F[b])[^\p{C}]+").ToString.Trim
                            If author_b = "" Then
                                author_b = "-"
                            Else
                                author_b = Regex.Replace(author_b.ToLower, thai_pattern, "")
                                author_b = Regex.Replace(author_b, splt_pattern, "")
                            End If
                            BibData.Author = author_a & author_b
                        Case "111"
                            'author_a, author_c, author_d, author_n
                            Dim author_a As String = Regex.Match(marcL, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            If author_a = "" Then
                                author_a = "-"
                            Else
                                author_a = Regex.Replace(author_a.ToLower, thai_pattern, "")
                                author_a = Regex.Replace(author_a, splt_pattern, "")
                            End If
                            Dim author_n As String = Regex.Match(marcL, "(?<=\x1F[n])[^\p{C}]+").ToString.Trim
                            If author_n = "" Then
                                author_n = "-"
                            Else
                                author_n = Regex.Replace(author_n.ToLower, thai_pattern, "")
                                author_n = Regex.Replace(author_n, splt_pattern, "")
                            End If
                            Dim author_d As String = Regex.Match(marcL, "(?<=\x1F[d])[^\p{C}]+").ToString.Trim
                            If author_d = "" Then
                                author_d = "-"
                            Else
                                author_d = Regex.Replace(author_d.ToLower, thai_pattern, "")
                                author_d = Regex.Replace(author_d, splt_pattern, "")
                            End If
                            Dim author_c As String = Regex.Match(marcL, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim
                            If author_c = "" Then
                                author_c = "-"
                            Else
                                author_c = Regex.Replace(author_c.ToLower, thai_pattern, "")
                                author_c = Regex.Replace(author_c, splt_pattern, "")
                            End If
                            ' Parts are joined in the order a, n, d, c, regardless of their order
                            ' in the field.
                            BibData.Author = author_a & author_n & author_d & author_c
                        Case "130"
                            Dim author_t = Regex.Match(marcL, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            If author_t <> "" Then
                                author_t = Regex.Replace(author_t.ToLower, thai_pattern, "")
                                author_t = Regex.Replace(author_t, splt_pattern, "")
                                BibData.Author = author_t
                            End If
                    End Select


                End If
            Next

            'edition 
            lookupDatas = From o As dsSerial.MARCRow In marcDict
                          Where o.TagID = "250"
            ' Used only when there is no 250 field, cleaned the same way as other values so
            ' records without an edition share one key.
            Dim defaultEd As String = "พิมพ์ครั้งที่ 1"
            If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then
                For Each lookUpString As String In (From o As dsSerial.MARCRow In lookupDatas
                                                    Select (o.Subfield))
                    Dim tempEditData As String = ""
                    Dim cFormat As String = ""
                    Dim oWord As WordFormat
                    Dim matchNumData As System.Text.RegularExpressions.MatchCollection = Nothing
                    Dim matchNumIndex As Integer = 0
                    Dim edit As String = Regex.Match(lookUpString, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    If edit <> "" Then
                        ' Unlike the other elements, the edition is not lowercased, so WordList
                        ' lookups are case-sensitive.
                        edit = Regex.Replace(edit, thai_pattern, "")
                        edit = Regex.Replace(edit, splt_pattern, "").Trim
                        If edit = "" Then Continue For
                        If libConfig.WordList IsNot Nothing Then
                            ' Splits the edition into alternating digit and non-digit runs and
                            ' replaces each digit run with "{0}" to build a template, e.g. "2nded"
                            ' becomes "{0}nded". A WordList entry whose OriginalData equals that
                            ' template supplies NormalForm as the format, and otherwise the
                            ' template itself is used.
                            matchNumData = Regex.Matches(edit, "(\d{1,}|\D{1,})")
                            For iw As Integer = 0 To matchNumData.Count - 1 Step 1
                                ' IsOK is True here, so this branch fires on numeric runs.
                                If IsNumeric(matchNumData(iw).Value) = IsOK Then
                                    tempEditData &= "{0}"
                                    ' Only the last numeric run is kept, so with several numbers
                                    ' only the last fills "{0}". With no digits the index stays 0
                                    ' and the format has no placeholder, leaving the text
                                    ' unchanged.
                                    matchNumIndex = iw
                                Else
                                    tempEditData &= matchNumData(iw).Value
                                End If
                            Next
                            oWord = (From ow As WordFormat In libConfig.WordList
                                     Where ow.OriginalData = tempEditData).FirstOrDefault
                            If oWord IsNot Nothing Then
                                cFormat = oWord.NormalForm
                            Else
                                cFormat = tempEditData
                            End If
                            edit = String.Format(cFormat, matchNumData(matchNumIndex))
                        End If

                        BibData.Edition.Add(edit)
                    End If
                Next
            Else
                BibData.Edition.Add(Regex.Replace(Regex.Replace(defaultEd.ToLower, thai_pattern, ""), splt_pattern, ""))
            End If

            'publication year 
            For Each checkTAG As String In {"260", "264"}
                lookupDatas = From o As dsSerial.MARCRow In marcDict
                              Where o.TagID = checkTAG
                If lookupDatas IsNot Nothing AndAlso lookupDatas.Count > 0 Then
                    For Each lookUpString As String In (From o As dsSerial.MARCRow In lookupDatas
                                                        Select o.Subfield)

                        ' All 260 and 264 fields contribute their $c. Each contributes its first
                        ' run of four digits, or else three digits plus one character, or two
                        ' digits plus up to two, e.g. "c1999." gives "1999" and "[19--]" gives
                        ' "19--".
                        Dim elemdata As String = Regex.Match(lookUpString, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim

                        If elemdata <> "" Then
                            elemdata = Regex.Match(elemdata, "(\d{4})|(\d{3}.{0,1})|(\d{2}.{0,2})").ToString
                            If elemdata <> "" Then
                                BibData.Publication.Add(elemdata)
                            End If
                        End If
                    Next
                End If
            Next





        Catch ex As Exception
            ' The message is stored instead of thrown, so callers must check err to know the
            ' element is incomplete.
            If Not err.Contains(ex.Message) Then err.Add(ex.Message)

        End Try

        Return BibData
    End Function

    ''' <summary>
    ''' Changes the caller's table, because the leader row is removed before the fields are written.
    ''' </summary>
    Public Function regenMarcH(ByVal marcDict As dsSerial.MARCDataTable) As String
        Dim ldr As String = ""
        ' The leader row must exist and be at least 17 characters long for the Substring calls
        ' below, and positions 0–4 and 12–16 are overwritten.
        Dim lookupList As dsSerial.MARCRow = (From o In marcDict
                                              Where o.TagID = "ldr").FirstOrDefault
        If lookupList IsNot Nothing Then ldr = lookupList.Subfield


        Dim regenString As New StringBuilder
        Dim variabletagStr As New StringBuilder
        Dim fieldTagStr As New StringBuilder
        Dim previous As Integer = 0

        'each control field store in Tag Directory.
        marcDict.RemoveMARCRow(lookupList)
        Dim current As Integer
        ' Data fields are written as both indicators followed by the subfield string, and control
        ' fields as data only. Each field ends with the 0x1E terminator, which is counted in its
        ' length.
        For Each tx As dsSerial.MARCRow In marcDict.OrderBy(Function(o) o, New MARCRowCompareH())
            If tx.TagID > "009" Then   ' variable field
                variabletagStr.Append(tx.Indicator1 & tx.Indicator2 & tx.Subfield)
            Else
                variabletagStr.Append(tx.Subfield)
            End If
            variabletagStr.Append(Chr(&H1E))
            current = variabletagStr.ToString.Length
            ' Each directory entry is a 3-character tag, a 4-digit length and a 5-digit start
            ' offset. Example: "001" holding "12345" gives "001000600000", and a following
            ' 21-character field gives length 0021 at start 00006. Lengths count characters, not
            ' bytes.
            fieldTagStr.Append(tx.TagID & Format(current - previous, "0000") & Format(previous, "00000"))
            previous = current
        Next
        ' Terminates the directory, and this character is included in the base address.
        fieldTagStr.Append(Chr(&H1E))
        ' The base address is the 24-character leader plus the directory; e.g. two entries give 24
        ' + 24 + 1 = 49.
        Dim offPos As Integer = 24 + fieldTagStr.Length
        ' The record length adds the field data and one character for the 0x1D record terminator
        ' appended at the end.
        Dim lenPos As Integer = offPos + current + 1
        ' Keeps leader positions 5–11 and 17 onward, and writes the record length into 0–4 and the
        ' base address into 12–16.
        ldr = Format(lenPos, "00000") & ldr.Substring(5, 7) & Format(offPos, "00000") & ldr.Substring(17)
        regenString.Append(ldr)
        regenString.Append(fieldTagStr.ToString)
        regenString.Append(variabletagStr.ToString)
        regenString.Append(Chr(&H1D))
        Return regenString.ToString
    End Function


#End Region

End Class
