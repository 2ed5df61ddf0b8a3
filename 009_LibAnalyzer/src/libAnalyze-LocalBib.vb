' Converts MARC records between their raw ISO 2709 string form and a dsCatalog.MARCDataTable
' holding one row per field plus an "ldr" row for the leader. The raw form is a 24-character
' leader, a directory of 12-character entries, fields ended by 0x1E with subfields introduced by
' 0x1F, and a 0x1D record terminator. extractMarc parses a record into rows, and regenMarc
' rebuilds the leader and directory from rows. addCtrlTag chains the two to replace the local
' bib-id field, and repairMarcH does a similar parse, modify and regenerate round trip for
' holdings records. getElement reads a parsed table into normalized match keys, and readUntil
' reads one delimited record from a stream.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class libAnalyze


    ''' <summary>
    ''' Errors are reset on entry. If holdings parsing reports any error, the input string is
    ''' returned unchanged. Otherwise an 852 row with blank indicators and only a $a holding the
    ''' configured location prefix is added when none exists.
    ''' </summary>
    Public Function repairMarcH(marc As String, ByRef errors As List(Of String)) As String
        errors = New List(Of String)

        Dim marcHolds = extractHoldMarc(marc, errors)
        If errors.Count > 0 Then Return marc

        If Not marcHolds.Any(Function(o) o.TagID = "852") Then
            marcHolds.AddMARCRow("852", " ", " ", ChrW(&H1F) & "a" & libConfig.LocationPrefix, 0)
        End If

        Return regenMarcH(marcHolds)
    End Function

    ''' <summary>
    ''' Every existing LocalBibTag field is replaced by a single field carrying bibid, then the
    ''' record is regenerated. Parse messages go into a list that stays local to this method.
    ''' </summary>
    Public Function addCtrlTag(bibid As String, marc As String) As String
        Dim err As New List(Of String)
        Dim marcDict As dsCatalog.MARCDataTable = extractMarc(marc, err)
        ' ToList takes a snapshot so rows can be removed from the table while the loop runs.
        For Each row In marcDict.Where(Function(o) o.TagID = libConfig.LocalBibTag).ToList()
            marcDict.RemoveMARCRow(row)
        Next
        ' Tags compare as strings, so "010" and above are data fields that need two indicators and
        ' a subfield code. Tags 001–009 are control fields that hold bare data, the same split
        ' used in extractMarc and regenMarc.
        If libConfig.LocalBibTag > "009" Then
            marcDict.AddMARCRow(libConfig.LocalBibTag, " ", " ", ChrW(&H1F) & "a" & bibid, 0)
        Else
            marcDict.AddMARCRow(libConfig.LocalBibTag, "", "", bibid, 0)
        End If

        Dim result As String = regenMarc(marcDict)
        Return result
    End Function

    ''' <summary>
    ''' Reads characters up to and including delim, dropping CR and LF so a line-wrapped file yields
    ''' one continuous record. If the stream ends first, it returns what was read without a
    ''' delimiter, or an empty string on a stream already at its end.
    ''' </summary>
    Public Shared Function readUntil(ByRef sr As IO.StreamReader, delim As Char) As String
        Dim sb As New StringBuilder
        Dim ch As Char = Nothing

        Do While Not sr.EndOfStream
            Dim temp = sr.Read()
            ch = ChrW(temp)
            Select Case ch
                Case delim
                    sb.Append(ch)
                    Exit Do
                Case vbLf, vbCr
                    'do nothing
                Case Else
                    sb.Append(ch)
            End Select
        Loop

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Fields are paired with directory entries by position only, and the length and offset digits
    ''' of each entry are ignored. On any exception, such as input shorter than 24 characters or
    ''' with no 0x1E (IndexOf gives -1 and Substring throws), the message is added to err once and
    ''' the rows built so far are returned.
    ''' </summary>
    Public Function extractMarc(marc As String, ByRef err As List(Of String)) As dsCatalog.MARCDataTable
        Dim fields As MatchCollection = Nothing
        Dim cols() As String = {}
        Dim tagID As String = ""
        err = New List(Of String)

        Dim marcDict As New dsCatalog.MARCDataTable
        Try
            ' The first 24 characters are the leader, stored verbatim as the "ldr" row.
            Dim ldr As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)

            ' The directory runs up to the first field terminator. Each full 12-character chunk is
            ' one entry whose first three characters are the tag, and a shorter leftover is not
            ' matched.
            Dim tagStr As String = marc.Substring(0, marc.IndexOf(ChrW(&H1E)))
            fields = Regex.Matches(tagStr, ".{12}")
            ' Drops the directory and its terminator, then every record terminator, so only field
            ' data remains.
            marc = marc.Remove(0, marc.IndexOf(ChrW(&H1E)) + 1).Replace(ChrW(&H1D), "")

            ' Removing the final field terminator keeps Split from producing an empty trailing
            ' element.
            marc = Regex.Replace(marc, "\x1E$", "")
            cols = marc.Split(ChrW(&H1E))

            ' The loop covers the longer list. Surplus data pieces get tag 999 and surplus
            ' directory entries get empty rows, so 3 entries with 4 data pieces give three
            ' directory tags plus one 999 row.
            Dim loopMax As Integer = fields.Count
            If loopMax < cols.Length Then loopMax = cols.Length

            marcDict.AddMARCRow("ldr", "", "", ldr, 0)

            For cntr As Integer = 0 To loopMax - 1
                If cntr < fields.Count Then
                    tagID = Mid(fields(cntr).Value, 1, 3)
                Else
                    tagID = "999"
                End If

                If cntr < cols.Length Then
                    ' For a data field, character 1 is indicator 1 and character 2 is indicator 2.
                    ' The rest, starting at the first 0x1F, is the subfield string.
                    If tagID > "009" Then
                        marcDict.AddMARCRow(tagID, Mid(cols(cntr), 1, 1), Mid(cols(cntr), 2, 1), Mid(cols(cntr), 3), 0)
                    Else
                        marcDict.AddMARCRow(tagID, "", "", cols(cntr), 0)
                    End If
                Else
                    If tagID > "009" Then
                        marcDict.AddMARCRow(tagID, " ", " ", "", 0)
                    Else
                        marcDict.AddMARCRow(tagID, "", "", "", 0)
                    End If
                End If
            Next
        Catch ex As Exception
            If Not err.Contains(ex.Message) Then err.Add(ex.Message)
        End Try

        Return marcDict
    End Function

    ''' <summary>
    ''' Each key uses only the first occurrence of a subfield in a field. The pattern
    ''' (?&lt;=\x1F[x])[^\p{C}]+ takes text after delimiter and code x up to the next control
    ''' character, which includes 0x1F and 0x1E. Any exception stops extraction, keeping the keys
    ''' already set and adding the message to err.
    ''' </summary>
    Public Function getElement(marcDict As dsCatalog.MARCDataTable, ByRef err As List(Of String)) As BibElement
        Dim itemElements As New BibElement
        ' Removing notNum strips punctuation, symbols and whitespace. article matches a leading
        ' English article with its space, and thaiVowel lists the Thai marks removed before
        ' comparison.
        Dim notNum As String = "[\p{P}\p{S}\s]"
        Dim article As String = "^((a\s)|(an\s)|(the\s))"
        Dim thaiVowel As String = "[่้๊๋์]"

        err = New List(Of String)
        Try
            'get bibid
            Dim bibid As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = libConfig.LocalBibTag)
            ' Only the first field with the local bib tag is read. For data fields,
            ' LocalBibSubfield is placed inside a character class, so it may list one or several
            ' codes. Control-field data is used unchanged.
            If bibid IsNot Nothing AndAlso bibid.Count > 0 Then
                Dim bibidData = bibid(0).Subfield
                If libConfig.LocalBibTag > "009" Then
                    bibidData = Regex.Match(bibidData, "(?<=\x1F[" & libConfig.LocalBibSubfield & "])[^\p{C}]+").ToString
                    If bibidData <> "" Then bibidData = Regex.Replace(bibidData, notNum, "")
                End If
                itemElements.BibID = bibidData
            End If

            'get isbn
            Dim marc020 As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = "020")
            ' A 020 field that has any $z is skipped even when it also has $a. The key is
            ' formatted, stripped of punctuation and spaces, then passed through convert10to13,
            ' while OriginalData keeps the trimmed raw $a.
            If marc020 IsNot Nothing AndAlso marc020.Count > 0 Then
                For Each row In marc020.Select(Function(o) o.Subfield)
                    Dim tempISBN As String = Regex.Match(row, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    Dim tempISBNError As String = Regex.Match(row, "(?<=\x1F[z])[^\p{C}]+").ToString.Trim
                    If tempISBN <> "" AndAlso tempISBNError = "" Then
                        'get original value
                        Dim originalData As String = tempISBN
                        tempISBN = Isbn.formatISBN(tempISBN)
                        Dim tempNo As String = Regex.Replace(tempISBN.ToLower(), notNum, "")
                        tempISBN = Isbn.convert10to13(tempNo)

                        Dim isnItem As New IsnFormat With {.OriginalData = originalData, .NormalForm = tempISBN}
                        itemElements.Isbn.Add(isnItem)
                    End If
                Next
            End If

            'get issn
            Dim marc022 As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = "022")
            If marc022 IsNot Nothing AndAlso marc022.Count > 0 Then
                For Each row In marc022.Select(Function(o) o.Subfield)
                    Dim tempISSN As String = Regex.Match(row, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    Dim tempISSNError As String = Regex.Match(row, "(?<=\x1F[z])[^\p{C}]+").ToString.Trim
                    ' ISSNs go through formatISBN only, with no punctuation stripping and no
                    ' 10-to-13 conversion.
                    If tempISSN <> "" AndAlso tempISSNError = "" Then
                        Dim originalData As String = tempISSN
                        tempISSN = Isbn.formatISBN(tempISSN)
                        Dim isnItem As New IsnFormat With {.OriginalData = originalData, .NormalForm = tempISSN}
                        itemElements.Issn.Add(isnItem)
                    End If
                Next
            End If

            'get title
            Dim marc245 As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = "245")
            ' The key is normalized $a followed by normalized $b, each "-" when absent. Example:
            ' $a "The Great Gatsby /" with no $b is lowercased, loses "the ", then loses the
            ' spaces and slash, giving "greatgatsby-".
            If marc245 IsNot Nothing AndAlso marc245.Count > 0 Then
                Dim marcRec = marc245(0).Subfield
                Dim marcTitle = Regex.Match(marcRec, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                Dim marcSubTitle = Regex.Match(marcRec, "(?<=\x1F[b])[^\p{C}]+").ToString.Trim

                Dim p1 As String = ""
                If marcTitle = "" Then
                    p1 = "-"
                Else
                    p1 = Regex.Replace(Regex.Replace(Regex.Replace(marcTitle.ToLower, article, ""), thaiVowel, ""), notNum, "")
                End If

                Dim p2 As String = ""
                If marcSubTitle = "" Then
                    p2 = "-"
                Else
                    p2 = Regex.Replace(Regex.Replace(Regex.Replace(marcSubTitle.ToLower, article, ""), thaiVowel, ""), notNum, "")
                End If

                itemElements.Title = p1 & p2
            End If

            'get author (include variants of main entry)
            Dim mainEntry() As String = {"100", "110", "111", "130"}
            For entryIndex As Integer = 0 To mainEntry.Length - 1
                Dim targetTagID As String = mainEntry(entryIndex)
                Dim entry As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = targetTagID)
                If entry IsNot Nothing AndAlso entry.Count > 0 Then
                    Dim marcRec = entry(0).Subfield
                    Select Case targetTagID
                        ' Example: $a "Smith, John," with no $c gives "smithjohn" & "-" =
                        ' "smithjohn-".
                        Case "100"
                            Dim marcName = Regex.Match(marcRec, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            Dim marcRoman = Regex.Match(marcRec, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim

                            Dim p2 As String = ""
                            If marcName = "" Then
                                p2 = "-"
                            Else
                                p2 = Regex.Replace(Regex.Replace(marcName.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            Dim p3 As String = ""
                            If marcRoman = "" Then
                                p3 = "-"
                            Else
                                p3 = Regex.Replace(Regex.Replace(marcRoman.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            itemElements.Author = p2 & p3
                        Case "110"
                            Dim marcName = Regex.Match(marcRec, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            Dim marcOther = Regex.Match(marcRec, "(?<=\x1F[b])[^\p{C}]+").ToString.Trim

                            Dim p2 As String = ""
                            If marcName = "" Then
                                p2 = "-"
                            Else
                                p2 = Regex.Replace(Regex.Replace(marcName.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            Dim p3 As String = ""
                            If marcOther = "" Then
                                p3 = "-"
                            Else
                                p3 = Regex.Replace(Regex.Replace(marcOther.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            itemElements.Author = p2 & p3
                        Case "111"
                            Dim marcName = Regex.Match(marcRec, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            Dim marcOtherNo = Regex.Match(marcRec, "(?<=\x1F[n])[^\p{C}]+").ToString.Trim
                            Dim marcOtherName = Regex.Match(marcRec, "(?<=\x1F[d])[^\p{C}]+").ToString.Trim
                            Dim marcOtherCity = Regex.Match(marcRec, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim

                            ' Four parts are joined in the order $a, $n, $d, $c, each "-" when
                            ' absent.
                            Dim p1 As String = ""
                            If marcName = "" Then
                                p1 = "-"
                            Else
                                p1 = Regex.Replace(Regex.Replace(marcName.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            Dim p2 As String = ""
                            If marcOtherNo = "" Then
                                p2 = "-"
                            Else
                                p2 = Regex.Replace(Regex.Replace(marcOtherNo.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            Dim p3 As String = ""
                            If marcOtherName = "" Then
                                p3 = "-"
                            Else
                                p3 = Regex.Replace(Regex.Replace(marcOtherName.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            Dim p4 As String = ""
                            If marcOtherCity = "" Then
                                p4 = "-"
                            Else
                                p4 = Regex.Replace(Regex.Replace(marcOtherCity.ToLower, thaiVowel, ""), notNum, "")
                            End If

                            itemElements.Author = p1 & p2 & p3 & p4
                        Case "130"
                            Dim marcTitle = Regex.Match(marcRec, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim

                            If marcTitle <> "" Then
                                marcTitle = Regex.Replace(Regex.Replace(marcTitle.ToLower, thaiVowel, ""), notNum, "")
                                itemElements.Author = marcTitle
                            End If
                    End Select
                End If
            Next 'main entry

            'get edition
            Dim marc250 As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = "250")
            If marc250 IsNot Nothing AndAlso marc250.Count > 0 Then
                For Each row In marc250.Select(Function(o) o.Subfield)
                    Dim rule As String = ""
                    Dim masterForm As String = ""
                    Dim dataMatch As MatchCollection = Nothing
                    Dim targetIndex As Integer = 0

                    Dim tempEditionNo As String = Regex.Match(row, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                    If tempEditionNo <> "" Then
                        tempEditionNo = Regex.Replace(Regex.Replace(tempEditionNo, thaiVowel, ""), notNum, "").Trim
                        ' An edition made only of punctuation or marks becomes empty after
                        ' stripping and is skipped rather than stored.
                        If tempEditionNo = "" Then Continue For

                        'match word list
                        If libConfig.WordList IsNot Nothing Then
                            ' Splits the text into alternating digit and non-digit runs, turns
                            ' each digit run into {0} to form a pattern, and keeps the index of
                            ' the last digit run. Example: "2nd ed." stripped to "2nded" gives
                            ' runs "2" and "nded", rule "{0}nded" and targetIndex 0.
                            dataMatch = Regex.Matches(tempEditionNo, "(\d{1,}|\D{1,})")
                            For p1 As Integer = 0 To dataMatch.Count - 1
                                Select Case IsNumeric(dataMatch(p1).Value)
                                    Case True
                                        rule &= "{0}"
                                        targetIndex = p1
                                    Case Else
                                        rule &= dataMatch(p1).Value
                                End Select
                            Next

                            ' A WordList entry whose OriginalData equals the pattern supplies the
                            ' canonical format; otherwise the pattern itself is used, so "{0}nded"
                            ' with no entry yields "2nded" again. Every placeholder is filled with
                            ' the last number.
                            Dim fm = libConfig.WordList.FirstOrDefault(Function(o) o.OriginalData = rule)
                            If fm IsNot Nothing Then
                                masterForm = fm.NormalForm
                            Else
                                masterForm = rule
                            End If

                            ' The Match is formatted through its ToString, which is its matched
                            ' text.
                            tempEditionNo = String.Format(masterForm, dataMatch(targetIndex))
                        End If

                        itemElements.Edition.Add(tempEditionNo)
                    End If
                Next
            Else
                ' This default applies only when there is no 250 field at all: a fixed Thai
                ' first-printing phrase, normalized the same way. 250 fields whose $a values are
                ' all empty leave Edition empty.
                itemElements.Edition.Add(Regex.Replace(Regex.Replace("พิมพ์ครั้งที่ 1".ToLower, thaiVowel, ""), notNum, ""))
            End If

            'get publication date
            Dim marcEdition() As String = {"260", "264"}
            ' Each non-empty $c in every 260 field and then every 264 field adds at most one date.
            ' The regex matches at the leftmost position where any alternative fits, preferring
            ' four digits there: "c1999." gives "1999", "198-?" gives "198-" and "[19--]" gives
            ' "19--".
            For p1 As Integer = 0 To marcEdition.Length - 1
                Dim targetTagID As String = marcEdition(p1)
                Dim pubRec As IEnumerable(Of dsCatalog.MARCRow) = marcDict.Where(Function(o) o.TagID = targetTagID)
                If pubRec IsNot Nothing AndAlso pubRec.Count > 0 Then
                    For Each row In pubRec.Select(Function(o) o.Subfield)
                        Dim pubDate As String = Regex.Match(row, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim
                        If pubDate <> "" Then
                            pubDate = Regex.Match(pubDate, "(\d{4})|(\d{3}.{0,1})|(\d{2}.{0,2})").ToString
                            If pubDate <> "" Then itemElements.Publication.Add(pubDate)
                        End If
                    Next
                End If
            Next p1

        Catch ex As Exception
            If Not err.Contains(ex.Message) Then err.Add(ex.Message)
        End Try

        Return itemElements
    End Function


    ''' <summary>
    ''' Rebuilds a full record from the rows in table order. It removes the "ldr" row from the
    ''' passed table and, under UCProject, edits 050 rows in place, so the caller's table changes.
    ''' The stored leader text is sliced to form the new leader, so an "ldr" row is required.
    ''' </summary>
    Public Function regenMarc(marcDict As dsCatalog.MARCDataTable) As String
        Dim result As String = ""
        Dim ldr As dsCatalog.MARCRow = marcDict.FirstOrDefault(Function(o) o.TagID = "ldr")
        If ldr IsNot Nothing Then result = ldr.Subfield


        Dim marcSb As New StringBuilder
        Dim marcField As New StringBuilder
        Dim fieldDirectory As New StringBuilder

        Dim p0 As Integer = 0
        marcDict.RemoveMARCRow(ldr)

        ' Under UCProject, every $f subfield, meaning the delimiter, code and text up to the next
        ' control character, is removed from 050 fields before output.
        If libConfig.UCProject Then
            Dim marc050 = marcDict.Where(Function(o) o.TagID = "050")
            If marc050 IsNot Nothing Then
                For Each rows As dsCatalog.MARCRow In marc050
                    rows.Subfield = Regex.Replace(rows.Subfield, "\x1F[f][^\p{C}]+", "").ToString.Trim
                Next
            End If
        End If

        For Each rows As dsCatalog.MARCRow In marcDict

            ' Data fields write both indicators ahead of the subfield string; control fields write
            ' their data only.
            If rows.TagID > "009" Then
                marcField.Append(rows.Indicator1 & rows.Indicator2 & rows.Subfield)
            Else
                marcField.Append(rows.Subfield)
            End If
            marcField.Append(ChrW(&H1E))
            ' Each directory entry is the tag, a 4-digit field length including the terminator,
            ' and a 5-digit start offset from the base address. Example: a first field 001 with
            ' data "12345" is 6 characters at offset 0, giving "001000600000".
            Dim p1 As Integer = marcField.ToString.Length
            fieldDirectory.Append(rows.TagID & Format(p1 - p0, "0000") & Format(p0, "00000"))
            p0 = p1
        Next

        fieldDirectory.Append(ChrW(&H1E))

        ' The base address counts the leader plus the directory and its terminator, and the record
        ' length adds all field data and the final 0x1D. Example: two fields give 24 + 24 + 1 =
        ' 49, and with 30 characters of field data the length is 80.
        Dim baseAddress As Integer = 24 + fieldDirectory.Length
        Dim recordLength As Integer = baseAddress + p0 + 1
        ' Leader positions 0–4 get the record length and 12–16 the base address. Characters 5–11
        ' and 17 onward are copied from the stored leader.
        result = Format(recordLength, "00000") & result.Substring(5, 7) & Format(baseAddress, "00000") & result.Substring(17)

        marcSb.Append(result)
        marcSb.Append(fieldDirectory.ToString)
        marcSb.Append(marcField.ToString)
        marcSb.Append(ChrW(&H1D))

        Return marcSb.ToString
    End Function


End Class
