' Repairs MARC records and fills the cataloging worksheet from a record pasted from the clipboard.
' repairMarc turns the record into a dictionary of tag to value list with
' MARCConverter.MARC2Dictionary. It corrects the leader, 008, other control fields and data
' fields, drops values and tags that end up empty, and rebuilds the string with Dictionary2MARC.
' pasteContent reads the clipboard text and can swap a configured delimiter for _subfieldCode. It
' then picks a source layout from the first matching _patternList entry, resets the worksheet and
' adds each row through AddTag, using fillSubfield_A for data that lacks a leading subfield code.
Partial Public NotInheritable Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Walks the tags from last to first and the values of each tag from last to first, so removing
    ''' a value or a tag does not move anything still to be visited.
    ''' </summary>
    Public Function repairMarc(marc As String, ByRef errors As String) As String
        errors = ""
        ' Matches a single punctuation, symbol or whitespace character; stripping these shows how
        ' much real content a subfield holds.
        Dim pat As String = "[\p{P}\p{S}\s]"
        Dim marcData As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(marc)
        Dim lName As String = ""
        Dim lInd2 As String = ""
        Dim item As KeyValuePair(Of String, List(Of String))
        ' Each pass takes a fresh array of the entries and reads index i, because the tag at i may
        ' be removed at the end of the pass.
        For i = marcData.ToArray.Length - 1 To 0 Step -1
            item = marcData.ToArray(i)
            Dim lData As String
            For j = item.Value.Count - 1 To 0 Step -1
                lData = item.Value(j)
                Select Case item.Key
                    Case "leader"
                        ' One pattern per leader position 0 to 23, but only positions 5, 6, 10, 11
                        ' and 17 to 23 are checked below; a failing character is replaced with a
                        ' fixed default. For example, "x" at position 5 fails [acdnp] and becomes
                        ' "n".
                        Dim rgx As String() =
                             {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]",
                             "[acdefgijkmoprt]", "[abcdms]", "[\s#a]", "[\s#a]", "2", "2",
                             "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[\s#1234578uz]",
                             "[\s#aciu]", "[\s#abc]", "4", "5", "0", "0"}
                        ' Only positions that exist are checked, so a short leader is not padded,
                        ' and positions past 23 are never matched.
                        Dim str As Char() = lData.ToCharArray
                        For m = 0 To str.Length - 1
                            Select Case m
                                Case 5
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "n"
                                Case 6
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "a"
                                Case 10
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "2"
                                Case 11
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "2"
                                Case 17
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "u"
                                Case 18
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "a"
                                Case 19
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "#"
                                Case 20
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "4"
                                Case 21
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "5"
                                Case 22
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "0"
                                Case 23
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(str(m), rgx(m)) Then str(m) = "0"
                            End Select
                        Next
                        lData = String.Join("", str)
                    Case "008"
                        Dim tmpData As String = lData
                        ' Control fields hold no subfields, so each delimiter is removed together
                        ' with the character after it.
                        If tmpData.IndexOf(ChrW(31)) > -1 Then
                            tmpData = System.Text.RegularExpressions.Regex.Replace(tmpData, "\x1F.?", "")
                        End If
                        ' If the first six characters are blank or missing, today's date is
                        ' written as yyMMdd in the th-TH culture, whose default calendar is the
                        ' Thai Buddhist one. The year digits are therefore 543 years ahead of the
                        ' Gregorian year, and the rest of the field from position 7 is kept.
                        If Mid(tmpData, 1, 6).Trim.Length <> 6 Then
                            tmpData = Now.ToString("yyMMdd", New System.Globalization.CultureInfo("th-TH")) & Mid(tmpData, 7)
                        End If
                        ' Positions 15–17 hold the place code; a field shorter than 18 characters
                        ' yields a shorter code. Blanks become '#' for the lookup, so "th " is
                        ' looked up as "th#".
                        Dim countryCode As String = Mid(tmpData, 16, 3).Replace("'", "''").Replace(" ", "#")
                        ' The place code is matched against mngFile.Data.Country ignoring case. An
                        ' exact match leaves the field alone; a match that differs only in case
                        ' lowercases positions 16 to 18. For example, "TH " is looked up as "TH#",
                        ' matches "th#", and becomes "th ".
                        Dim rsCountryCode = mngFile.Data.Country.FirstOrDefault(Function(r) String.Compare(r.CntyCode, countryCode, True) = 0)
                        If rsCountryCode IsNot Nothing Then
                            If rsCountryCode.CntyCode = countryCode Then
                            Else
                                tmpData = Mid(tmpData, 1, 15) & Mid(tmpData, 16, 3).ToLower & Mid(tmpData, 19)
                            End If
                        Else
                            'check th
                            If System.Text.RegularExpressions.Regex.IsMatch(countryCode, "(tha)", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                                ' Reached only when the code is not in the table. A code
                                ' containing "tha" in any case becomes "th ", a code matching "us
                                ' ", "us#" or "usa" becomes "xxu", and anything else is kept.
                                tmpData = Mid(tmpData, 1, 15) & "th " & Mid(tmpData, 19)
                            ElseIf System.Text.RegularExpressions.Regex.IsMatch(countryCode, "((us\s)|(us#)|(usa))", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                                tmpData = Mid(tmpData, 1, 15) & "xxu" & Mid(tmpData, 19)
                            End If
                        End If
                        ' Language code at positions 36 to 38 gets the same case-only repair; an
                        ' unknown code is left as it is.
                        Dim langCode As String = Mid(tmpData, 36, 3).Replace("'", "''").Replace(" ", "#")
                        Dim rsLangCode = mngFile.Data.Language.FirstOrDefault(Function(r) String.Compare(r.LangCode, langCode, True) = 0)
                        If rsLangCode IsNot Nothing Then
                            If rsLangCode.LangCode = langCode Then
                            Else
                                tmpData = Mid(tmpData, 1, 35) & Mid(tmpData, 36, 3).ToLower & Mid(tmpData, 39)
                            End If
                        End If

                        ' Position 40 must be #, c, d, u or |. A blank becomes "#" and anything
                        ' else becomes "d", and characters after position 40 are dropped. For
                        ' example, a 35-character field gives an empty Mid, fails the pattern and
                        ' ends up 36 characters long with a trailing "d".
                        If Not System.Text.RegularExpressions.Regex.IsMatch(Mid(tmpData, 40, 1), "[#cdu\|]") Then
                            Select Case Mid(tmpData, 40, 1)
                                Case " "
                                    tmpData = Mid(tmpData, 1, 39) & "#"
                                Case Else
                                    tmpData = Mid(tmpData, 1, 39) & "d"
                            End Select
                        End If
                        lData = tmpData
                    ' A binary string comparison, so after 008 this catches the other tags that
                    ' sort at or below "009", such as 001 to 007 and 009.
                    Case Is <= "009"
                        Dim tmpData As String = lData
                        If tmpData.IndexOf(ChrW(31)) > -1 Then
                            tmpData = System.Text.RegularExpressions.Regex.Replace(tmpData, "\x1F.?", "")
                        End If
                        lData = tmpData
                    ' Data fields are two indicator characters followed by subfields; a value
                    ' shorter than five characters cannot hold both, so it is emptied and later
                    ' removed.
                    Case Else
                        'Other tag
                        If lData.Length < 5 Then
                            lData = ""
                        Else
                            lName = lData.Substring(0, 1)
                            lInd2 = lData.Substring(1, 1)
                            lData = lData.Substring(2)
                            ' Data that does not start with a delimiter is treated as subfield a.
                            If Not lData.StartsWith(ChrW(31)) Then
                                lData = ChrW(31) & "a" & lData
                            End If
                            ' For 020, 250 and 260, the first indicator must be #, 2 or 3 and
                            ' otherwise becomes "#", while the second indicator is always set to
                            ' "#".
                            If item.Key = "020" Or item.Key = "250" Or item.Key = "260" Then
                                If Not System.Text.RegularExpressions.Regex.IsMatch(lName, "[#23]") Then lName = "#"
                                If Not lInd2 = "#" Then lInd2 = "#"
                            End If
                            Dim tmpData As String = lData
                            ' Delimiters at either end are trimmed first so that Split does not
                            ' yield an empty first or last piece.
                            tmpData = tmpData.Trim(ChrW(31))
                            Dim subList As List(Of String) = tmpData.Split(ChrW(31)).ToList
                            For x = subList.Count - 1 To 0 Step -1
                                If subList(x).StartsWith(" ") Then
                                    subList(x) = subList(x).Trim
                                End If
                                ' A subfield survives only if more than one character remains
                                ' after removing punctuation, symbols and whitespace, and the code
                                ' letter counts as one of them. For example, "a :" shrinks to "a"
                                ' and is dropped, while "aXY" is kept.
                                If Not System.Text.RegularExpressions.Regex.Replace(subList(x), pat, "").Trim.Length > 1 Then
                                    subList.RemoveAt(x)
                                End If
                            Next
                            ' Subfields are rejoined with a space before every delimiter after the
                            ' first, then runs of whitespace shrink to one space. For example,
                            ' "aTitle :" and "bsub" become ChrW(31) "aTitle : " ChrW(31) "bsub".
                            ' If every subfield was dropped, the field is emptied so the check
                            ' below removes it.
                            tmpData = lName & lInd2 & System.Text.RegularExpressions.Regex.Replace(ChrW(31) & String.Join(" " & ChrW(31), subList), "\s{2,}", " ")
                            lData = If(subList.Count = 0, "", tmpData)
                        End If
                End Select
                ' An emptied value is removed from its tag; any other value is written back in
                ' place.
                If lData = "" Then
                    item.Value.RemoveAt(j)
                Else
                    item.Value(j) = lData
                End If
            Next
            ' A tag with no values left is removed, so Dictionary2MARC never writes an empty
            ' field.
            If item.Value.Count = 0 Then
                marcData.Remove(item.Key)
            End If
        Next
        Return MARCConverter.Dictionary2MARC(marcData)
    End Function

    ''' <summary>
    ''' Replaces the worksheet with a record copied from another system, after the user answers Yes
    ''' to a confirmation prompt. Errors are shown as codes of the form 02.formID.13.n, and any
    ''' exception ends in code 4.
    ''' </summary>
    Private Sub pasteContent()
        Dim ls_tagid As String = ""
        Dim ls_subtag1 As String = ""
        Dim ls_subtag2 As String = ""
        Dim ls_tagdata As String = ""
        ' Type "1" uses the setting text itself as the delimiter to replace; type "2" reads the
        ' setting as a character code. For example, "36" gives Chr(36), which is "$". A setting
        ' that is not a number makes Integer.Parse throw, and the Catch below handles it.
        Dim li_sfreplc_type As String = BelsaVik.LocalSettings.Default.CatRepaceSFType
        Dim ls_sfreplc_old As String = ""
        Dim lstmarc As New List(Of String)
        Dim row, tmpData As String
        Dim rgxSF As Text.RegularExpressions.Regex
        Dim found As Boolean = False
        Dim selectedSystem As String = ""
        Try
            Select Case li_sfreplc_type
                Case "1"
                    ls_sfreplc_old = BelsaVik.LocalSettings.Default.CatRepaceSF
                Case "2"
                    If BelsaVik.LocalSettings.Default.CatRepaceSF <> "" Then
                        ls_sfreplc_old = Chr(Integer.Parse(BelsaVik.LocalSettings.Default.CatRepaceSF))
                    End If
            End Select
            If Not Clipboard.ContainsText Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 13, "1") & vbCrLf & getMessage("ไม่มีข้อมูลระเบียนที่คัดลอกมา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            tmpData = Clipboard.GetText
            If ls_sfreplc_old <> "" Then
                ' The {0} quantifier repeats the class zero times, so only the delimiter itself is
                ' matched and the subfield code after it is kept. For example, with "$" the text
                ' "$aTitle" becomes _subfieldCode followed by "aTitle".
                rgxSF = New Text.RegularExpressions.Regex("\" & ls_sfreplc_old & "[0-9a-z]{0}", System.Text.RegularExpressions.RegexOptions.None)
                tmpData = rgxSF.Replace(Clipboard.GetText, _subfieldCode)
            End If
            ' Answering No leaves the worksheet untouched.
            If MessageBox.Show(getMessage("คุณต้องการแทนที่ระเบียนบรรณานุกรมเดิมหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The first _patternList entry whose pattern matches the text, in multiline mode,
                ' fixes the source system, and resolveNewLine splits the text into rows for that
                ' system.
                For Each item In _patternList
                    If System.Text.RegularExpressions.Regex.IsMatch(tmpData, item.Value, System.Text.RegularExpressions.RegexOptions.Multiline) Then
                        selectedSystem = item.Key
                        lstmarc = resolveNewLine(selectedSystem, tmpData)
                        found = True
                        Exit For
                    End If
                Next
                If Not found Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 13, "2") & vbCrLf & getMessage("ระบบไม่รองรับรูปแบบรายการที่คัดลอกมา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim found008 As Boolean = False
                ' The worksheet is cleared only after a format has matched, so an unrecognized
                ' paste changes nothing. The caption, leader and 001/003/005 are reset to
                ' placeholders before the rows are added.
                Me.Text = "b#########" 'bibNo
                txtLeader.Text = "#####nam##22#####ua#4500"
                dgvWorkSheet.Rows.Clear()
                AddTag("001", "", "", "b#########")
                AddTag("003", "", "", "")
                AddTag("005", "", "", "")
                For Each row In lstmarc
                    ' Rows with fewer than three non-blank characters cannot hold a tag and are
                    ' skipped.
                    If row.Trim.Length < 3 Then Continue For
                    ls_subtag1 = ""
                    ls_subtag2 = ""
                    ls_tagdata = ""
                    ls_tagid = Mid(row, 1, 3)
                    ' This is set before the numeric check, so an 008 row marks the field as
                    ' present even when the row adds nothing.
                    If ls_tagid = "008" Then found008 = True
                    If Not IsNumeric(ls_tagid) Then Continue For
                    ' 003 and 005 were already added as placeholders, and _localtagid is never
                    ' copied from the paste.
                    If ls_tagid = _localtagid _
                        Or ls_tagid = "003" _
                        Or ls_tagid = "005" Then Continue For
                    If Mid(ls_tagid, 1, 1) = "9" And BelsaVik.LocalSettings.Default.CatExclude9xx Then Continue For
                    ' Each system lays out indicators and data at fixed columns. LC puts them at 6
                    ' and 7 with data from 9, INNOPAC at 5 and 6 with data from 8, VTLS at 6 and 9
                    ' with data from 12, and WALAI AutoLib at 5 and 7 with data from 9. Horizon
                    ' varies, as handled below.
                    Select Case selectedSystem
                        Case "LC"
                            ' Removes one space right after a delimiter and code pair, so "$a
                            ' Title" becomes "$aTitle".
                            Dim regx1 As New Text.RegularExpressions.Regex("(?<=\" & _subfieldCode & "[0-9a-z])[ ]", System.Text.RegularExpressions.RegexOptions.None)
                            ' Tags at or below "009" are control fields: the text after the tag,
                            ' with line breaks removed, becomes the data, without indicators.
                            If ls_tagid <= "009" Then
                                ls_tagdata = Trim(Mid(row, 4))
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                            Else
                                Dim _marc = row
                                ls_subtag1 = Mid(_marc, 6, 1)
                                ls_subtag2 = Mid(_marc, 7, 1)
                                ls_tagdata = Mid(_marc, 9)
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                                ls_tagdata = regx1.Replace(ls_tagdata, "")
                                ls_tagdata = fillSubfield_A(ls_tagdata)
                            End If
                            AddTag(ls_tagid, ls_subtag1, ls_subtag2, ls_tagdata)
                        Case "INNOPAC UnNormalform", "INNOPAC"
                            Dim regx1 As New Text.RegularExpressions.Regex("(?<=\" & _subfieldCode & "[0-9a-z])[ ]", System.Text.RegularExpressions.RegexOptions.None)
                            If ls_tagid <= "009" Then
                                ls_tagdata = Trim(Mid(row, 4))
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                            Else
                                Dim _marc = row
                                ls_subtag1 = Mid(_marc, 5, 1)
                                ls_subtag2 = Mid(_marc, 6, 1)
                                ls_tagdata = Mid(_marc, 8)
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                                ls_tagdata = regx1.Replace(ls_tagdata, "")
                                ls_tagdata = fillSubfield_A(ls_tagdata)
                            End If
                            AddTag(ls_tagid, ls_subtag1, ls_subtag2, ls_tagdata)
                        Case "Horizon"
                            Dim regx1 As New Text.RegularExpressions.Regex("(?<=\" & _subfieldCode & "[0-9a-z])[ ]", System.Text.RegularExpressions.RegexOptions.None)
                            Dim markStart As Integer
                            If ls_tagid <= "009" Then
                                ' Horizon control data starts at position 5, and spaces and tabs
                                ' are trimmed from both ends.
                                ls_tagdata = Mid(row, 5).Trim(" "c, ChrW(9))
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                            Else
                                ' Indicators are optional. If position 7 is the delimiter, there
                                ' are none and data starts there. Otherwise position 7 is the
                                ' first indicator and data starts at 9, and if position 8 is
                                ' neither a space nor a delimiter, it is the second indicator and
                                ' data starts at 10. Horizon data is not passed through
                                ' fillSubfield_A.
                                markStart = 7
                                Dim _marc = row
                                If Mid(_marc, 7, 1) <> _subfieldCode Then
                                    ls_subtag1 = Mid(_marc, 7, 1)
                                    markStart = 9
                                    If Mid(_marc, 8, 1) <> " " And Mid(_marc, 8, 1) <> _subfieldCode Then
                                        ls_subtag2 = Mid(_marc, 8, 1)
                                        markStart = 10
                                    End If
                                End If
                                ls_tagdata = Mid(_marc, markStart)
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                                ls_tagdata = regx1.Replace(ls_tagdata, "")
                            End If
                            AddTag(ls_tagid, ls_subtag1, ls_subtag2, ls_tagdata)
                        Case "VTLS"
                            Dim regx1 As New Text.RegularExpressions.Regex("(?<=\" & _subfieldCode & "[0-9a-z])[ ]", System.Text.RegularExpressions.RegexOptions.None)
                            If ls_tagid <= "009" Then
                                ls_tagdata = Trim(Mid(row, 4))
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                            Else
                                Dim _marc = row
                                ls_subtag1 = Mid(_marc, 6, 1)
                                ls_subtag2 = Mid(_marc, 9, 1)
                                ls_tagdata = Mid(_marc, 12)
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                                ls_tagdata = regx1.Replace(ls_tagdata, "")
                                ls_tagdata = fillSubfield_A(ls_tagdata)
                            End If
                            AddTag(ls_tagid, ls_subtag1, ls_subtag2, ls_tagdata)
                        Case "WALAI AutoLib"
                            Dim regx1 As New Text.RegularExpressions.Regex("(?<=\" & _subfieldCode & "[0-9a-z])[ ]", System.Text.RegularExpressions.RegexOptions.None)
                            If ls_tagid <= "009" Then
                                ' WALAI AutoLib control fields start their data at position 9, not
                                ' 4.
                                ls_tagdata = Trim(Mid(row, 9))
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                            Else
                                Dim _marc = row
                                ls_subtag1 = Mid(_marc, 5, 1)
                                ls_subtag2 = Mid(_marc, 7, 1)
                                ls_tagdata = Mid(_marc, 9)
                                ls_tagdata = Replace(ls_tagdata, ChrW(10), "")
                                ls_tagdata = Replace(ls_tagdata, ChrW(13), "")
                                ls_tagdata = regx1.Replace(ls_tagdata, "")
                                ls_tagdata = fillSubfield_A(ls_tagdata)
                            End If
                            AddTag(ls_tagid, ls_subtag1, ls_subtag2, ls_tagdata)
                        ' A _patternList key with no layout here shows the warning once for each
                        ' such row and adds nothing for it.
                        Case Else
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 13, "3") & vbCrLf & getMessage("ระบบไม่รองรับรูปแบบรายการที่คัดลอกมา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Select
                Next
                ' An empty 008 is added when the paste had none, so the worksheet always holds
                ' that field.
                If Not found008 Then
                    AddTag("008", "", "", "")
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception, including a bad delimiter setting, ends here with warning code 4.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 13, "4") & vbCrLf & getMessage("ระบบไม่รองรับรูปแบบรายการที่คัดลอกมา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the first two characters after trimming; if they are not the delimiter followed by a
    ''' digit or lowercase letter, subfield a is prefixed. For example, "Title" becomes
    ''' _subfieldCode &amp; "aTitle", while "$bTitle" is returned unchanged.
    ''' </summary>
    Private Function fillSubfield_A(data As String) As String
        Dim ls_tmp As String = data
        Dim rgxSFTag As New Text.RegularExpressions.Regex("\" & _subfieldCode & "[0-9a-z]", System.Text.RegularExpressions.RegexOptions.None)
        Dim firstTwo As String = Trim(Mid(data, 1, 2))
        If Not rgxSFTag.IsMatch(firstTwo) Then
            ls_tmp = _subfieldCode & "a" & data
        End If
        Return ls_tmp
    End Function


End Class
