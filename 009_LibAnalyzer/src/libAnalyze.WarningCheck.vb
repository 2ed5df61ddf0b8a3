' Checks one MARC bibliographic record for cataloguing warnings and returns them as Thai-language
' messages through a list passed by reference. checkWarning first decides once whether the record
' carries the RDA marker fields. It then walks every row and picks a check by tag: the leader, the
' fixed-length 008 field, other control fields up to 009, and data fields below 900. Tags from 900
' up get no check. The rules tighten or loosen with the shared settings in libConfig (RDAFormat,
' UCLevel, UCProject), and codes are looked up in the libConfig.DsCat tables for countries,
' languages, indicators and subfields. Messages are appended in row order, and the list is
' deduplicated before return.
Imports System.Text.RegularExpressions
Imports LibAnalyzer.dsCatalog

Partial Public Class libAnalyze
    ''' <summary>
    ''' Fills errors with warning texts for marcDict, and mtype chooses which material-specific 008
    ''' positions are checked. Bad data never throws here: each problem becomes a message, and a
    ''' record with no problems leaves errors empty.
    ''' </summary>
    Private Sub checkWarning(ByVal marcDict As MARCDataTable, ByRef errors As List(Of String), ByVal mtype As MaterialType)
        ' Whatever list the caller passed is replaced, so messages never pile up across calls. At
        ' the end this list is swapped again for a copy with duplicate texts removed. That matters
        ' because the same text can come twice from leader position 18 or from repeated fields
        ' with the same tag.
        errors = New List(Of String)
        ' Character class of Unicode punctuation, symbols and whitespace. Stripping it from a
        ' subfield's content shows whether anything meaningful is left.
        Dim trimPattern As String = "[\p{P}\p{S}\s]"
        Dim isRDA As Boolean = True 'ตัวแปรเพื่อตรวจสอบว่าเป็นเขตข้อมูลที่เป็นรูปแบบ rda หรือไม่
        'ตรวจสอบว่าเป็นเรคคอร์ด RDA ถ้าใช่ให้ผ่าน
        If libConfig.RDAFormat Then
            ' isRDA starts True, so these four checks act as a chain. The record counts as RDA
            ' only when 336, 337 and 338 each have a $a and 040 has $e followed by "rda". The
            ' first missing one turns isRDA False and skips the rest. When RDAFormat is off, isRDA
            ' stays True but is only ever read together with RDAFormat.
            If isRDA Then
                ' \x1F is the MARC subfield delimiter, so "\x1F[a]" means the field contains a
                ' subfield a anywhere in its text.
                isRDA = marcDict.Any(Function(o) o.TagID = "336" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
            End If
            If isRDA Then
                isRDA = marcDict.Any(Function(o) o.TagID = "337" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
            End If
            If isRDA Then
                isRDA = marcDict.Any(Function(o) o.TagID = "338" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
            End If
            If isRDA Then
                isRDA = marcDict.Any(Function(o) o.TagID = "040" AndAlso Regex.IsMatch(o.Subfield, "\x1F[e](rda)"))
            End If
        End If

        ' Each row is checked on its own, in table order. Only the ISBN/ISSN check looks at
        ' another row, the leader.
        For Each marc As dsCatalog.MARCRow In marcDict
            Select Case marc.TagID
                Case "ldr"
                    ' Holds one pattern per leader position 00-23, indexed by position. Only the
                    ' entries for the positions listed in the Case below are ever read.
                    Dim pattern() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", _
                                               "[\s\#a]", "[\s\#a]", "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", _
                                               "[\s\#1234578uz]", "[\s\#aciu]", "[\s\#abc]", "4", "5", "0", "0"}
                    ' Runs over the leader's actual length, so a short leader checks only the
                    ' positions it has. Characters past 23 fall into the Case Else, and no check
                    ' is made on the length itself.
                    For i As Integer = 0 To marc.Subfield.ToCharArray.Length - 1
                        Select Case i
                            ' Only these positions are validated; every other position is skipped.
                            Case 5, 6, 10, 11, 17, 18, 19, 20, 21, 22, 23
                            Case Else
                                Continue For
                        End Select
                        ' The single character is matched, as a one-character string, against
                        ' pattern(i). For example, position 05 must be one of a, c, d, n or p. The
                        ' message shows the position with two digits, such as "05".
                        If Not Regex.IsMatch(marc.Subfield.ToCharArray()(i), pattern(i)) Then
                            errors.Add("leader ตำแหน่งที่ " & i.ToString("00") & " ข้อมูลไม่ถูกต้อง")
                        End If
                        'ตำแหน่งที่ 18
                        If i = 18 Then
                            ' Position 18 gets a second rule on top of its pattern. When RDAFormat
                            ' is on and the record has all the RDA marker fields, the value must
                            ' be "i"; otherwise "i" is itself wrong. With RDAFormat on and leader
                            ' 18 = "a", the pattern passes, but this branch still adds the
                            ' message.
                            If libConfig.RDAFormat AndAlso isRDA Then
                                If marc.Subfield.ToCharArray()(i) = "i" Then
                                Else
                                    errors.Add("leader ตำแหน่งที่ " & i.ToString("00") & " ข้อมูลไม่ถูกต้อง")
                                End If
                            Else
                                If marc.Subfield.ToCharArray()(i) = "i" Then
                                    errors.Add("leader ตำแหน่งที่ " & i.ToString("00") & " ข้อมูลไม่ถูกต้อง")
                                End If
                            End If
                        End If
                    Next
                Case "008"
                    Dim country As String
                    Dim lang As String
                    ' Chr(31) is the subfield delimiter. Since 008 is a fixed-length control
                    ' field, the delimiter check comes first, and the position checks run only
                    ' when it passes and the length is exactly 40.
                    If marc.Subfield.IndexOf(Chr(31)) > -1 Then
                        errors.Add("เขตข้อมูล 008 ไม่อนุญาตให้มีเขตข้อมูลย่อย")
                    ElseIf marc.Subfield.Length <> 40 Then
                        errors.Add("เขตข้อมูล 008 ความยาวไม่ถูกต้อง")
                    Else
                        ' Mid is 1-based, so Mid(s, n, k) starts at 0-based position n-1. Here
                        ' positions 00-05 must be six characters with no leading or trailing
                        ' space, since Trim would shorten them.
                        If Mid(marc.Subfield, 1, 6).Trim.Length <> 6 Then
                            errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 00-05 ข้อมูลไม่ถูกต้อง")
                        End If
                        'ตำแหน่งที่ 6
                        If Not Regex.IsMatch(Mid(marc.Subfield, 7, 1), "[bcdeikmnpqrstu\|]") Then
                            errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 06 ข้อมูลไม่ถูกต้อง")
                        End If
                        'ตำแหน่งที่ 7 - 10
                        If Not Regex.IsMatch(Mid(marc.Subfield, 8, 4), "[0-9\-\+\|\#u\s]{4}") Then
                            errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 07-10 ข้อมูลไม่ถูกต้อง")
                        End If
                        'ตำแหน่งที่ 11 - 14
                        If libConfig.UCLevel = VerifyLevel.National Then
                            If Mid(marc.Subfield, 7, 1) <> "s" Then
                                If Not Regex.IsMatch(Mid(marc.Subfield, 12, 4), "[0-9\-\+\|\#u\s]{4}") Then
                                    errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 11-14 ข้อมูลไม่ถูกต้อง")
                                End If
                            End If
                        End If
                        'ตำแหน่งที่ 15 - 17
                        country = Mid(marc.Subfield, 16, 3).Replace("'", "''").Replace(" ", "#")
                        ' The three-character code is looked up with spaces turned into "#" and
                        ' apostrophes doubled, so a code "us " is searched as "us#". A row found
                        ' by Code still fails if its CountryCode differs from the searched value.
                        Dim cRow As dsCatalog.CountryRow = libConfig.DsCat.Country.FirstOrDefault(Function(o) o.Code = country)
                        If cRow IsNot Nothing Then
                            If cRow.CountryCode <> country Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง")
                            End If
                        Else
                            ' A code missing from the Country table is accepted unless it matches
                            ' tha, usa or us#, ignoring case. So "us " (searched as "us#") with no
                            ' matching row raises the message.
                            If Regex.IsMatch(country, "((tha)|(us\s)|(us\#)|(usa))", RegexOptions.IgnoreCase) Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง")
                            End If
                        End If
                        'ตำแหน่งที่ 35 - 37
                        lang = Mid(marc.Subfield, 36, 3).Replace("'", "''").Replace(" ", "#")
                        ' Language uses the same lookup as country but is stricter: a code not
                        ' found in the Language table is always an error.
                        Dim lRow As dsCatalog.LanguageRow = libConfig.DsCat.Language.FirstOrDefault(Function(o) o.Code = lang)
                        If lRow IsNot Nothing Then
                            If lRow.LangCode <> lang Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 35-37 ข้อมูลไม่ถูกต้อง")
                            End If
                        Else
                            errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 35-37 ข้อมูลไม่ถูกต้อง")
                        End If
                        'ตำแหน่งที่ 39
                        If Not Regex.IsMatch(Mid(marc.Subfield, 40, 1), "[\s\#cdu\|]") Then
                            errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 39 ข้อมูลไม่ถูกต้อง")
                        End If
                        ' Material-specific positions are checked only at National or Minimal
                        ' level. Each case reads fixed Mid offsets that are one more than the
                        ' 0-based position in its message. Material types other than these six get
                        ' no extra checks.
                        Select Case mtype
                            Case MaterialType.Book
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 23
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 24, 1), "[\#abcdfoqrs\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 23 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 29
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 30, 1), "[01\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 29 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 30
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 31, 1), "[01\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 30 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 31
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 32, 1), "[01\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 31 ข้อมูลไม่ถูกต้อง")
                                    End If
                                End If
                            Case MaterialType.ComputerFile
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 23
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 24, 1), "[\#oq\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 23 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 26
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 27, 1), "[abcdefghijmuz\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 26 ข้อมูลไม่ถูกต้อง")
                                    End If
                                End If
                            Case MaterialType.Map
                                ' For maps, positions 18-21 must be four characters all from the
                                ' allowed set, or all "|". Positions 22-23 are checked as a pair,
                                ' because the allowed second letter depends on the first: "aa",
                                ' "bz", "##", "zz", "||" and two spaces pass.
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 18-21
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 19, 4), "([\#abcdefgijkmz\s]{4}|[\|]{4})") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 18-21 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 22-23
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 23, 2), "((##)|(a[abcdefgmnpuz])|(b[abcdefghijklorsuz])|(c[abcepuz])|(d[abcdefghl])|(zz)|(\|\|)|(\s\s))") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22-23 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 29
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 30, 1), "[\#abcdfoqrs\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 29 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 31
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 32, 1), "[01\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 31 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 33-34
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 34, 2), "([\#ejklnoprz\s]{2}|(\|\|))") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 33-34 ข้อมูลไม่ถูกต้อง")
                                    End If

                                End If
                            Case MaterialType.Music
                                ' For music, positions 18-19 form a two-letter code checked as a
                                ' pair. For example, "mc" passes through m[cdioprsuz], while "ma"
                                ' fails.
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 18-19
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 19, 2), "((a[n])|(b[dglt])|(c[abcghlnoprstyz])|(d[fv])|(f[glmt])|(g[m])|(h[y])|(j[z])|(m[cdioprsuz])|(n[cn])|(o[prv])|(p[gmoprstv])|(r[cdgipq])|(s[dgnptuy])|(t[cls])|(u[u])|(v[ir])|(w[z])|(z[az])|(\|\|))") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 18-19 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 21
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 22, 1), "[\#defnu\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 21 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 22
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 33
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 34, 1), "[\#abcnu\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 33 ข้อมูลไม่ถูกต้อง")
                                    End If
                                End If
                            Case MaterialType.Serial
                                ' For serials, positions 25-27 must be three characters from the
                                ' set or exactly "|||". A mix such as "a||" fails both
                                ' alternatives.
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 22
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 23, 1), "[\#abcdefoqs\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 24
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 25, 1), "[\#abcdefghiklmnopqrstuvwyz56\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 24 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 25-27
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 26, 3), "(([\#abcdefghiklmnopqrstuvwyz56\s]{3})|(\|){3})") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 25-27 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 29
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 30, 1), "[01\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 29 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 33
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 34, 1), "[\#abcdefghijkluz\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 33 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 34
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 35, 1), "[012\|]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 34 ข้อมูลไม่ถูกต้อง")
                                    End If
                                End If
                            Case MaterialType.Visual
                                If libConfig.UCLevel = VerifyLevel.National OrElse libConfig.UCLevel = VerifyLevel.Minimal Then
                                    'ตำแหน่งที่ 22
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง")
                                    End If
                                    'ตำแหน่งที่ 29
                                    If Not Regex.IsMatch(Mid(marc.Subfield, 30, 1), "[\#abcdfoqrs\|\s]") Then
                                        errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 29 ข้อมูลไม่ถูกต้อง")
                                    End If
                                End If
                        End Select
                    End If
                ' Tags compare as strings, so once "ldr" and "008" have been taken, this case
                ' catches the remaining tags up to "009". These may not contain a subfield
                ' delimiter.
                Case Is <= "009"
                    If marc.Subfield.IndexOf(Chr(31)) > -1 Then
                        errors.Add("เขตข้อมูล " & marc.TagID & " ไม่อนุญาตให้มีเขตข้อมูลย่อย")
                    End If
                ' Remaining tags below "900" are treated as data fields; anything comparing at or
                ' above "900" matches no case and is not checked.
                Case Is < "900"
                    Dim subfields As List(Of String)
                    Dim sfSymbol As String
                    Dim subfield As String
                    Select Case True
                        ' Select Case True runs only the first true case. A field whose trimmed
                        ' text is two characters or fewer is reported as empty, and the rest of
                        ' its checks are skipped. Otherwise, a field not starting with the
                        ' delimiter is reported but still checked further.
                        Case marc.Subfield.Trim.Length <= 2
                            errors.Add("เขตข้อมูล " & marc.TagID & " ไม่มีข้อมูล")
                            Continue For
                        Case Not marc.Subfield.StartsWith(Chr(31))
                            errors.Add("เขตข้อมูล " & marc.TagID & " ไม่ได้ขึ้นต้นด้วยเครื่องหมายข้อมูลย่อย")
                    End Select

                    'การตรวจสอบ ISBN / ISSN
                    If marc.TagID = "020" OrElse marc.TagID = "022" Then
                        ' Takes the text after the first $a up to the next control character.
                        ' Because the 0x1F delimiter is itself a control character, only the $a
                        ' value is read.
                        Dim identity As String = Regex.Match(marc.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                        ' An empty $a skips all ISBN/ISSN checks.
                        If identity.Trim = "" Then
                        Else
                            ' Identifier format is checked only at UnionCat or National level. It
                            ' also requires leader position 07 (Mid offset 8) to be "m" for 020 or
                            ' "s" for 022.
                            If libConfig.UCLevel = VerifyLevel.UnionCat OrElse libConfig.UCLevel = VerifyLevel.National Then
                                Dim ldrVal As String = marcDict.FirstOrDefault(Function(o) o.TagID = "ldr").Subfield
                                Dim formType As String = Mid(ldrVal, 8, 1)
                                If marc.TagID = "020" AndAlso formType = "m" Then
                                    ' A field with any $y or $z that has text is skipped entirely.
                                    If Regex.Match(marc.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString = "" Then
                                        ' ISBN must be at least ten characters and start with
                                        ' 10-13 digits, X, hyphens or spaces. Then a hyphen
                                        ' anywhere in its first 13 characters is reported. For
                                        ' example, "974-123-456-7" passes the pattern but has a
                                        ' hyphen as its fourth character, so it gets the hyphen
                                        ' message.
                                        If identity.Length < 10 OrElse Not Regex.IsMatch(identity, "^[0-9X\-\s]{10,13}") Then
                                            errors.Add("ISBN ข้อมูลไม่ถูกต้อง")
                                        Else
                                            If Mid(identity, 1, 13).IndexOf("-") > -1 Then
                                                errors.Add("ISBN ต้องไม่มีเครื่องหมาย ""-"" ")
                                            End If
                                        End If
                                    End If
                                End If
                                If marc.TagID = "022" AndAlso formType = "s" Then
                                    If Regex.Match(marc.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString = "" Then
                                        ' ISSN must be at least eight characters whose first eight
                                        ' are digits, X, hyphens or spaces, and its fifth
                                        ' character must be "-". So "1234-5678" passes and
                                        ' "12345678" is reported.
                                        If identity.Length < 8 OrElse Not Regex.IsMatch(identity, "^[0-9X\-\s]{8}") Then
                                            errors.Add("ISSN ข้อมูลไม่ถูกต้อง")
                                        Else
                                            If Mid(identity, 5, 1) <> "-" Then
                                                errors.Add("ISSN ต้องมีเครื่องหมาย ""-"" ")
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' At National level, the indicators of the listed tags are validated against
                    ' the Indicator table, but only when the field has no $6 with text.
                    If libConfig.UCLevel = VerifyLevel.National Then
                        Select Case marc.TagID
                            Case "306", "307", "340", "342", "343", "351", "352",
                                "363", "365", "366", "383", "505", "507", "510",
                                "514", "534", "536", "541", "542", "546", "552",
                                "555", "562", "583", "584", "767", "770", "774",
                                "776", "787", "886"
                                If Regex.Match(marc.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString = "" Then
                                    ' A blank indicator is accepted without lookup. A non-blank
                                    ' one must match some row for this tag, and each indicator is
                                    ' matched on its own, not as a pair with the other.
                                    If marc.Indicator1.Trim <> "" Then
                                        If libConfig.DsCat.Indicator.FirstOrDefault(Function(o) o.TagID = marc.TagID AndAlso o.Indicator1 = marc.Indicator1) IsNot Nothing Then
                                            'ตรวจสอบ Indicator ตำแหน่งที่ 1 กับข้อมูลว่าถูกต้อง
                                        Else
                                            errors.Add("เขตข้อมูล " & marc.TagID & " ตัวบ่งชิ้ตำแหน่งที่ 1 ข้อมูลไม่ถูกต้อง")
                                        End If
                                    End If
                                    If marc.Indicator2.Trim <> "" Then
                                        If libConfig.DsCat.Indicator.FirstOrDefault(Function(o) o.TagID = marc.TagID AndAlso o.Indicator2 = marc.Indicator2) IsNot Nothing Then
                                            'ตรวจสอบ Indicator ตำแหน่งที่ 2 กับข้อมูลว่าถูกต้อง

                                        Else
                                            errors.Add("เขตข้อมูล " & marc.TagID & " ตัวบ่งชิ้ตำแหน่งที่ 2 ข้อมูลไม่ถูกต้อง")
                                        End If
                                    End If
                                End If
                        End Select
                    End If

                    ' When UCProject is on and RDAFormat is off, the RDA marker fields themselves
                    ' are reported: 336, 337 or 338 with any $a, and 040 with $e followed by
                    ' "rda".
                    If libConfig.UCProject AndAlso Not libConfig.RDAFormat Then
                        If (marc.TagID = "336" OrElse marc.TagID = "337" OrElse marc.TagID = "338") _
                            AndAlso Regex.IsMatch(marc.Subfield, "\x1F[a]") Then
                            errors.Add("ระบบไม่รองรับระเบียนรูปแบบ RDA ไม่อนุญาตให้มีเขตข้อมูล " & marc.TagID)
                        End If
                        If marc.TagID = "040" AndAlso Regex.IsMatch(marc.Subfield, "\x1F[e](rda)") Then
                            errors.Add("ระบบไม่รองรับระเบียนรูปแบบ RDA ไม่อนุญาตให้มีเขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อย erda")
                        End If
                    End If

                    ' Splitting on the delimiter leaves the text before the first delimiter in
                    ' element 0, which is why the loop starts at 1. Each later piece's first
                    ' character is the subfield code, and the rest is its content.
                    subfields = marc.Subfield.Split(Chr(31)).ToList
                    sfSymbol = ""
                    subfield = ""
                    For i As Integer = 1 To subfields.Count - 1
                        sfSymbol = Mid(subfields(i), 1, 1)
                        subfield = Mid(subfields(i), 2)
                        Select Case sfSymbol
                            ' A space or a NUL as the subfield code is reported, and that piece is
                            ' not checked further.
                            Case " " 'check เขตข้อมูลย่อย เป็น Space ,br
                                errors.Add("เขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อยเป็นค่าว่างไม่อนุญาตให้ใช้งาน")
                                Continue For
                            Case vbNullChar  'check เขตข้อมูลย่อย เป็นค่าว่าง
                                errors.Add("เขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อยไม่ถูกต้อง")
                                Continue For
                        End Select
                        'ตรวจสอบเขตข้อมูลย่อย
                        If libConfig.UCLevel = VerifyLevel.National Then
                            Select Case marc.TagID
                                Case "306", "307", "340", "342", "343", "351", "352",
                                    "363", "365", "366", "383", "505", "507", "510",
                                    "514", "534", "536", "541", "542", "546", "552",
                                    "555", "562", "583", "584", "767", "770", "774",
                                    "776", "787", "886"
                                    If sfSymbol <> "_" Then
                                        If libConfig.DsCat.Subfield.FirstOrDefault(Function(o) o.TagID = marc.TagID AndAlso o.Subfield = sfSymbol) Is Nothing Then
                                            errors.Add("เขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อย " & sfSymbol & " ไม่อนุญาตให้ใช้งาน")
                                            Continue For
                                        End If
                                    End If
                            End Select
                        End If

                        ' Tags 850, 050, 060 and 082 get the same subfield-code check at every
                        ' UCLevel, with the same "_" exemption.
                        Select Case marc.TagID
                            Case "850", "050", "060", "082"
                                If sfSymbol <> "_" Then
                                    If libConfig.DsCat.Subfield.FirstOrDefault(Function(o) o.TagID = marc.TagID AndAlso o.Subfield = sfSymbol) Is Nothing Then
                                        errors.Add("เขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อย " & sfSymbol & " ไม่อนุญาตให้ใช้งาน")
                                        Continue For
                                    End If
                                End If
                        End Select
                        ' Content made only of punctuation, symbols and whitespace counts as
                        ' empty. For "$a . :", the content " . :" strips to nothing, so the
                        ' subfield is reported as having no data.
                        If Regex.Replace(subfield, trimPattern, "").Trim.Length = 0 Then
                            errors.Add("เขตข้อมูล " & marc.TagID & " เขตข้อมูลย่อย " & sfSymbol & " ไม่มีข้อมูล")
                        End If
                    Next
            End Select
        Next
        'ข้อผิดพลาดต้อง distinct ก่อน
        errors = errors.Distinct.ToList
    End Sub

End Class
