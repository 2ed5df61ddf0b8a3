' Fills the non-MARC cataloging form from marcDict, a map from MARC tag to its field strings. Each
' field string starts with two indicator characters, followed by subfields that each begin with
' the unit separator ChrW(31) and a one-letter code. For each field, the subfields that have their
' own text box or grid cell are cut out, and the rest is kept as a template. In the template,
' numbered placeholders {0}, {1} and {2} mark where those values go, and it is stored with the
' indicators in a control's Tag or in a grid's "All" cell. Fixed positions in the leader and 008
' only set the language and material type selectors and stay in marcDict. Every other tag handled
' here is removed once shown, so afterwards marcDict holds only fields the form has no place for.
Imports BelsaVik

Partial Public NotInheritable Class FrmNonMarc
    Inherits _inheritForm

    ''' <summary>
    ''' Adds rows to the grids without clearing them, so each grid is expected to be empty before
    ''' this runs.
    ''' </summary>
    Private Sub loadNonMarc()
        Dim data, ind As String
        If marcDict.ContainsKey("008") Then
            ' Mid is 1-based, so characters 36 to 38 are 008 positions 35 to 37, the language
            ' code. Blanks become "#" before FindString, which returns the first item starting
            ' with that text.
            Dim LangCode = Mid(marcDict("008")(0), 36, 3).Replace(" ", "#")
            Dim p = cmbLanguage.FindString(LangCode)
            ' A code that no item starts with is looked up in _dtLang. If it is found there, it is
            ' inserted at index 2 as "code - English name" and selected. An unknown code leaves
            ' the current selection unchanged.
            If p = -1 Then
                Dim r = _dtLang.FirstOrDefault(Function(c) c.LangCode = LangCode)
                If r IsNot Nothing Then
                    cmbLanguage.Items.Insert(2, r.LangCode & " - " & r.LangNameEng)
                    cmbLanguage.SelectedIndex = cmbLanguage.FindString(LangCode)
                End If
            Else
                cmbLanguage.SelectedIndex = p
            End If
        End If

        If marcDict.ContainsKey("leader") Then
            ' Characters 7 and 8 are leader positions 06 and 07 (type of record and bibliographic
            ' level). If the text from getMatType starts no item, FindString returns -1 and the
            ' selection is cleared.
            Dim MatType = Mid(marcDict("leader")(0), 7, 1)
            Dim BibLevel = Mid(marcDict("leader")(0), 8, 1)
            cmbMatType.SelectedIndex = cmbMatType.FindString(GlobalFunction.getMatType(MatType, BibLevel).ToString)
        End If

        data = "" : ind = ""
        If marcDict.ContainsKey("245") Then
            data = marcDict("245")(0)
            ind = Mid(data, 1, 2)
            data = Mid(data, 3)
            Dim title, subTitle, statement As String
            ' The pattern takes the separator, the code letter and all following characters up to
            ' the next control character, which is the next separator. Only the first $a is taken,
            ' and Mid(..., 3) later drops the separator and the code letter.
            title = RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString
            If title <> "" Then
                ' The template must keep the placeholders in the order {0} {1} {2}. Each missing
                ' subfield's placeholder is inserted after the previous one. A $c has no box here,
                ' so it stays in the template as it is. Example: "10" & ChrW(31) & "aTitle :" &
                ' ChrW(31) & "bsub /" & ChrW(31) & "cby X." gives Tag "10{0} {1} " & ChrW(31) &
                ' "cby X.", title "Title" and subtitle "sub".
                data = data.Replace(title, "{0} ").Trim
                title = Mid(title, 3)
            Else
                data = "{0}" & data
            End If

            subTitle = RegularExpressions.Regex.Match(data, "\x1F[b][^\p{C}]+").ToString
            If subTitle <> "" Then
                data = data.Replace(subTitle, "{1} ").Trim
                subTitle = Mid(subTitle, 3)
            Else
                data = data.Replace("{0}", "{0} {1}")
            End If
            statement = RegularExpressions.Regex.Match(data, "\x1F[c][^\p{C}]+").ToString
            If statement <> "" Then
                statement = Mid(statement, 3)
            Else
                data = data.Replace("{1}", "{1} {2}")
            End If

            ' The ":" and "/" that end the matched subfields are cut from the shown values. They
            ' went into the placeholder with the matched text, so the template does not keep them
            ' either.
            txtTitle.Text = title.Trim(" "c, ":"c)
            txtTitle.Tag = ind & data
            txtSubTitle.Text = subTitle.Trim(" "c, "/"c)
            marcDict.Remove("245")
        Else
            ' With no 245, the template is two blank indicators and all three placeholders in
            ' order.
            txtTitle.Tag = "  {0} {1} {2}"
        End If

        '100, 110, 111, && 130
        If marcDict.Any(Function(o) {"100", "110", "111", "130"}.Contains(o.Key)) Then
            ' Only the first main-entry tag in the dictionary's enumeration order is used, and
            ' only its first occurrence. Any other 1xx or 130 entry stays in marcDict.
            Dim author = marcDict.First(Function(o) {"100", "110", "111", "130"}.Contains(o.Key))
            data = author.Value(0)
            ind = Mid(data, 1, 2)
            data = Mid(data, 3)
            Dim authorName As String = RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString
            If authorName <> "" Then
                ' Example: "1 " & ChrW(31) & "aSmith, John," & ChrW(31) & "d1900-" gives Tag "1
                ' {0}" & ChrW(31) & "d1900-" and author "Smith, John,". Only spaces are trimmed,
                ' so the comma stays.
                data = data.Replace(authorName, "{0}").Trim
                authorName = Mid(authorName, 3)
            Else
                data = "{0}" & data
            End If
            txtAuthor.Text = authorName.Trim
            txtAuthor.Tag = ind & data
            marcDict.Remove(author.Key)
            ' The index follows the tag order 100, 110, 111, 130, so the cmbAuthorType items must
            ' stay in that order.
            Select Case author.Key
                '100 Personal Name
                Case "100"
                    cmbAuthorType.SelectedIndex = 0
                    '110 Corporate Name
                Case "110"
                    cmbAuthorType.SelectedIndex = 1
                    '111 Meeting Name
                Case "111"
                    cmbAuthorType.SelectedIndex = 2
                    '130 Uniform Title
                Case "130"
                    cmbAuthorType.SelectedIndex = 3
            End Select
        Else
            cmbAuthorType.SelectedIndex = 0
            txtAuthor.Text = ""
            txtAuthor.Tag = "  {0}"
        End If

        ' Each occurrence of each added-entry tag becomes a row. Here data holds the two
        ' indicators, and the All cell stores them in front of the template, where {0} replaces
        ' $a.
        For Each p As String In {"700", "710", "711", "730"}
            If marcDict.ContainsKey(p) Then
                For Each c As String In marcDict(p)
                    data = Mid(c, 1, 2)
                    c = Mid(c, 3)
                    Dim addName As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                    If addName <> "" Then
                        c = c.Replace(addName, "{0}").Trim()
                        addName = Mid(addName, 3)
                    Else
                        c = "{0}" & c
                    End If

                    dgvAuthor.Rows.Add(1)
                    With dgvAuthor.Rows(dgvAuthor.Rows.Count - 1)
                        .Cells(ColAtName.Name).Value = addName.Trim()
                        .Cells(ColAtType.Name).Value = authorType(p)
                        .Cells(ColAtAll.Name).Value = data & c
                    End With
                Next
                marcDict.Remove(p)
            End If
        Next

        ' Each varying-title field becomes its own row, built the same way with {0} for $a.
        If marcDict.ContainsKey("246") Then
            For Each c As String In marcDict("246")
                data = Mid(c, 1, 2)
                c = Mid(c, 3)
                Dim title1 As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                If title1 <> "" Then
                    c = c.Replace(title1, "{0}").Trim
                    title1 = Mid(title1, 3)
                Else
                    c = "{0}" & c
                End If

                dgvSubTitle.Rows.Add(1)
                With dgvSubTitle.Rows(dgvSubTitle.Rows.Count - 1)
                    .Cells(ColStName.Name).Value = title1.Trim
                    .Cells(ColStAll.Name).Value = data & c
                End With
            Next
            marcDict.Remove("246")
        End If
        ' 020 and 022 share one grid. isnType, keyed by the tag, fills the type cell.
        For Each p As String In {"020", "022"}
            If marcDict.ContainsKey(p) Then
                For Each c As String In marcDict(p)
                    data = Mid(c, 1, 2)
                    c = Mid(c, 3)
                    Dim isn As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                    If isn <> "" Then
                        c = c.Replace(isn, "{0}").Trim
                        isn = Mid(isn, 3)
                    Else
                        c = "{0}" & c
                    End If

                    dgvISBN.Rows.Add(1)
                    With dgvISBN.Rows(dgvISBN.Rows.Count - 1)
                        .Cells(ColIsName.Name).Value = isn.Trim
                        .Cells(ColIsType.Name).Value = isnType(p)
                        .Cells(ColIsAll.Name).Value = data & c
                    End With
                Next
                marcDict.Remove(p)
            End If
        Next

        ' Example: "  " & ChrW(31) & "aBangkok :" & ChrW(31) & "bPress," & ChrW(31) & "c2020."
        ' gives the template "  {0} {1} {2}", place "Bangkok", publisher "Press" and year "2020.".
        If marcDict.ContainsKey("260") Then
            For Each c As String In marcDict("260")
                data = Mid(c, 1, 2)
                c = Mid(c, 3)
                Dim place As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                If place <> "" Then
                    c = c.Replace(place, "{0} ").Trim
                    place = Mid(place, 3)
                Else
                    c = "{0}" & c
                End If

                Dim publisher As String = RegularExpressions.Regex.Match(c, "\x1F[b][^\p{C}]+").ToString
                If publisher <> "" Then
                    c = c.Replace(publisher, "{1} ").Trim
                    publisher = Mid(publisher, 3)
                Else
                    ' A missing $b puts {1} right after {0}, and a missing $c puts {2} after {1},
                    ' so all three placeholders always appear in order.
                    c = c.Replace("{0}", "{0} {1}")
                End If

                Dim year As String = RegularExpressions.Regex.Match(c, "\x1F[c][^\p{C}]+").ToString
                If year <> "" Then
                    c = c.Replace(year, "{2} ").Trim
                    year = Mid(year, 3)
                Else
                    c = c.Replace("{1}", "{1} {2}")
                End If

                dgvPublication.Rows.Add(1)
                With dgvPublication.Rows(dgvPublication.Rows.Count - 1)
                    .Cells(ColPbName.Name).Value = place.Trim(" "c, ":"c)
                    .Cells(ColPbPublisher.Name).Value = publisher.Trim(" "c, ","c)
                    .Cells(ColPbYear.Name).Value = year.Trim
                    .Cells(ColPbAll.Name).Value = data & c
                End With
            Next
            marcDict.Remove("260")
        End If

        ' Each edition statement becomes a row. $a is replaced by {0}, and the rest of the field
        ' stays in the template.
        If marcDict.ContainsKey("250") Then
            For Each c As String In marcDict("250")
                data = Mid(c, 1, 2)
                c = Mid(c, 3)
                Dim edition As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                If edition <> "" Then
                    c = c.Replace(edition, "{0}").Trim
                    edition = Mid(edition, 3)
                Else
                    c = "{0}" & c
                End If
                dgvEdition.Rows.Add(1)
                With dgvEdition.Rows(dgvEdition.Rows.Count - 1)
                    .Cells(ColEdName.Name).Value = edition.Trim
                    .Cells(ColEdAll.Name).Value = data & c
                End With
            Next
            marcDict.Remove("250")
        End If

        '600 , 610, 630, 6xx, $x = 650, && 651

        For Each p As String In {"600", "610", "630", "650", "651"}
            If marcDict.ContainsKey(p) Then
                For Each c As String In marcDict(p)
                    data = Mid(c, 1, 2)
                    c = Mid(c, 3)
                    Dim subjectName(), val As String
                    subjectName = New String() {}
                    ' Element 0 is the text before the first separator, so the loop starts at 1.
                    ' Each later piece must hold at least its code letter, or Substring(0, 1)
                    ' throws. Example: ChrW(31) & "aHistory" & ChrW(31) & "zThailand" & ChrW(31) &
                    ' "yTo 1800" gives "History -- Thailand -- To 1800". Subfields with other
                    ' codes are left out, and several $a values are joined with nothing between
                    ' them.
                    subjectName = c.Split(ChrW(31))
                    Dim subjectNameValue = ""
                    For i As Integer = 1 To subjectName.Length - 1
                        val = subjectName(i).Substring(0, 1).ToString
                        Select Case val
                            Case "a"
                                '650: Topical Terms
                                subjectNameValue &= subjectName(i).Substring(1).ToString
                            Case "v", "x", "y", "z"
                                subjectNameValue &= " -- " & subjectName(i).Substring(1).ToString
                        End Select
                    Next

                    ' No template is built here. The whole field with its indicators goes into
                    ' both the All and MARC cells, and the sub, time and geo cells start empty.
                    dgvSubject.Rows.Add(1)
                    With dgvSubject.Rows(dgvSubject.Rows.Count - 1)
                        .Cells(ColSjName.Name).Value = subjectNameValue
                        .Cells(ColSjSub.Name).Value = ""
                        .Cells(ColSjTime.Name).Value = ""
                        .Cells(ColSjGeo.Name).Value = ""
                        .Cells(ColSjType.Name).Value = subjectType(p)
                        .Cells(ColSjAll.Name).Value = data & c
                        .Cells(ColSjMARC.Name).Value = data & c
                    End With
                Next
                marcDict.Remove(p)
            End If
        Next

        ' Follows the same three-placeholder pattern as 260: $a gives pages with ":" trimmed, $b
        ' gives detail with ";" trimmed, and $c gives the size.
        If marcDict.ContainsKey("300") Then
            For Each c As String In marcDict("300")
                data = Mid(c, 1, 2)
                c = Mid(c, 3)

                Dim pages As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                If pages <> "" Then
                    c = c.Replace(pages, "{0} ").Trim
                    pages = Mid(pages, 3)
                Else
                    c = "{0}" & c
                End If
                Dim detail As String = RegularExpressions.Regex.Match(c, "\x1F[b][^\p{C}]+").ToString
                If detail <> "" Then
                    c = c.Replace(detail, "{1} ").Trim
                    detail = Mid(detail, 3)
                Else
                    c = c.Replace("{0}", "{0} {1}")
                End If
                Dim size As String = RegularExpressions.Regex.Match(c, "\x1F[c][^\p{C}]+").ToString
                If size <> "" Then
                    c = c.Replace(size, "{2} ").Trim
                    size = Mid(size, 3)
                Else
                    c = c.Replace("{1}", "{1} {2}")
                End If

                dgvPhysical.Rows.Add(1)
                With dgvPhysical.Rows(dgvPhysical.Rows.Count - 1)
                    .Cells(ColPhPage.Name).Value = pages.Trim(" "c, ":"c)
                    .Cells(ColPhSize.Name).Value = size.Trim
                    .Cells(ColPhDetail.Name).Value = detail.Trim(" "c, ";"c)
                    .Cells(ColPhAll.Name).Value = data & c
                End With
            Next

            marcDict.Remove("300")
        End If

        ' Every listed note tag fills the one note grid. noteType, keyed by the tag, sets the type
        ' cell, and {0} replaces $a in the template.
        For Each p As String In {"500", "504", "505", "520", "536", "546", "586"}
            If marcDict.ContainsKey(p) Then
                For Each c As String In marcDict(p)
                    data = Mid(c, 1, 2)
                    c = Mid(c, 3)
                    Dim note As String = RegularExpressions.Regex.Match(c, "\x1F[a][^\p{C}]+").ToString
                    If note <> "" Then
                        c = c.Replace(note, "{0}").Trim
                        note = Mid(note, 3)
                    Else
                        c = "{0}" & c
                    End If
                    dgvNote.Rows.Add(1)
                    With dgvNote.Rows(dgvNote.Rows.Count - 1)
                        .Cells(ColNtName.Name).Value = note.Trim
                        .Cells(ColNtType.Name).Value = noteType(p)
                        .Cells(ColNtAll.Name).Value = data & c
                    End With
                Next
                marcDict.Remove(p)
            End If
        Next
    End Sub

End Class
