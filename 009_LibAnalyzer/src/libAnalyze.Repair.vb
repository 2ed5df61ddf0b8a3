' Repairs a MARC record given as text: extractMarc parses it into a MARCDataTable, the leader,
' 008, other control fields and data fields are corrected in place, and regenMarc rebuilds the
' text. If parsing reports any error, the input is returned unchanged and the errors go back
' through the ByRef list. Rows are visited from last to first, so a row left blank by a repair can
' be removed without shifting rows not yet visited. One IndicatorMatcher holds the current row
' throughout, and SubfieldContext and SubfieldCursor wrap it for data fields. The class settings
' UCLevel, RDAFormat, UCProject and OCLCReplace decide which repairs run.
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports LibAnalyzer.dsCatalog

Partial Public Class libAnalyze
    ''' <summary>
    ''' errors is always replaced with a new list, so entries the caller put in it are discarded.
    ''' The result is the input text when parsing fails, otherwise the regenerated record.
    ''' </summary>
    Public Function repairMarc(ByVal marc As String, ByRef errors As List(Of String)) As String
        Dim fieldMatcher As IndicatorMatcher = Nothing
        Dim codes As CountryLanguageCodes = Nothing
        Dim pubTag As TagCaptionMatcher = Nothing
        Dim subfieldCtx As SubfieldContext = Nothing
        Dim subfieldCur As SubfieldCursor = Nothing
        ' The matcher is the shared holder of the row being repaired. Each branch below reads and
        ' writes fieldMatcher.Marc, and the other helper objects point back to it.
        fieldMatcher = New IndicatorMatcher(fieldMatcher)
        ' Pattern is set once and is left for the matcher's own members to read; nothing later in
        ' this method reads it directly.
        fieldMatcher.Pattern = "[\p{P}\p{S}\s]"
        ' Leading English articles ("a ", "an ", "the ") are stripped from the lowered publication
        ' text before the year search, so the search starts past them.
        Dim regText As String = "^((a\s)|(an\s)|(the\s))"
        ' The characters in this class are removed from the lowered publication text before the
        ' year search.
        Dim diaTH As String = "[่้๊๋์]"

        errors = New List(Of String)
        Dim result As String
        ' Parse errors land in the same list the caller receives. Any entry stops all repair work.
        Dim x As MARCDataTable = extractMarc(marc, errors)
        If errors.Count > 0 Then
            Return marc
        Else
            Dim eMtype As MaterialType = MaterialType.Unknown

            ' The leader row supplies the material type used later by the 008 checks. The same row
            ' is also re-read when 020 and 022 are checked.
            fieldMatcher.Marc = x.FirstOrDefault(Function(o As MARCRow) o.TagID = "ldr")
            eMtype = getMaterialType(fieldMatcher.Marc.Subfield)
            ' Mid is 1-based, so this tests leader index 6. When it is "y", an 852 is added only
            ' if none exists, with $a set to LocationPrefix. The added row is then repaired by the
            ' loop like any other.
            If UCProject AndAlso Mid(fieldMatcher.Marc.Subfield, 7, 1) = "y" Then
                fieldMatcher.Marc = x.FirstOrDefault(Function(o As MARCRow) o.TagID = "852")
                If fieldMatcher.Marc Is Nothing Then
                    x.AddMARCRow("852", " ", " ", Chr(31) & "a" & LocationPrefix, 0)
                End If
            End If
            ' blnRDA becomes false at the first missing element: 336, 337 or 338 with an $a, or
            ' 040 with $e rda. It starts true and is only read together with RDAFormat, so it has
            ' no effect when RDAFormat is off.
            Dim blnRDA As Boolean = True
            If RDAFormat Then
                If blnRDA Then blnRDA = x.Any(Function(o As MARCRow) o.TagID = "336" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
                If blnRDA Then blnRDA = x.Any(Function(o As MARCRow) o.TagID = "337" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
                If blnRDA Then blnRDA = x.Any(Function(o As MARCRow) o.TagID = "338" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]"))
                If blnRDA Then blnRDA = x.Any(Function(o As MARCRow) o.TagID = "040" AndAlso Regex.IsMatch(o.Subfield, "\x1F[e](rda)"))
            End If

            For row As Integer = x.Count - 1 To 0 Step -1
                fieldMatcher.Marc = x(row)
                Select Case fieldMatcher.Marc.TagID
                    Case "ldr"
                        ' There is one pattern per leader position 0 to 23. Only some positions
                        ' are given a default below. The OCLC replacement can test any position,
                        ' so this table also serves it.
                        Dim longPos() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]",
                                                   "[0-9]",
                                                   "[acdnp]", "[acdefgijkmoprt]", "[abcdms]",
                                                   "[\s#a]", "[\s#a]",
                                                   "2", "2",
                                                   "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]",
                                                   "[#1234578uz]", "[#aciu]", "[#abc]",
                                                   "4", "5", "0", "0"
                                                  }
                        ' The leader is edited as a character array and written back as one string
                        ' at the end of the case.
                        Dim strS As Char() = fieldMatcher.Marc.Subfield.ToCharArray()
                        If OCLCReplace IsNot Nothing Then
                            ' Leader replacements from OCLCReplace run before the position
                            ' defaults below. Position is "nn" or "nn-nn", and only the single
                            ' character at index first is tested, so "05-06" tests index 5.
                            ' That character is replaced by op.Replace only when it fails the
                            ' position pattern and appears in op.Value, a list such as "a, b" read
                            ' as the class "[ab]".
                            For Each op As OCLC In OCLCReplace.Where(Function(o) o.TagID = "leader")
                                Dim longPosArray() As String = op.Position.Split("-")
                                Dim longPosFirst As Integer = CInt(longPosArray.First)
                                Dim longPosTotal As Integer = CInt(longPosArray.Last) - CInt(longPosArray.First) + 1
                                If Not Regex.IsMatch(strS(longPosFirst), longPos(longPosFirst)) Then
                                    If Regex.IsMatch(strS(longPosFirst), "[" & op.Value.Replace(",", "").Replace(" ", "") & "]") Then
                                        strS(longPosFirst) = op.Replace
                                    End If
                                End If
                            Next
                        End If
                        ' Each listed position that fails its pattern gets a fixed default. For
                        ' example, a "?" at index 5 becomes "n". Positions 7 to 9 and 12 to 16 are
                        ' checked only through OCLCReplace, and a leader shorter than 24
                        ' characters is only checked up to its length.
                        For m As Integer = 0 To strS.Length - 1
                            Select Case m
                                Case 5
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "n"
                                Case 6
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "a"
                                Case 10
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "2"
                                Case 11
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "2"
                                Case 17
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "u"
                                Case 18
                                    ' Index 18 is always overwritten: "i" when RDA output is on
                                    ' and the record carries all four RDA elements, otherwise "a".
                                    ' Both values pass the next test, so that check never changes
                                    ' them.
                                    If RDAFormat AndAlso blnRDA Then strS(m) = "i" Else strS(m) = "a"
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "a"
                                Case 19
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "#"
                                Case 20
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "4"
                                Case 21
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "5"
                                Case 22
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "0"
                                Case 23
                                    If Not Regex.IsMatch(strS(m), longPos(m)) Then strS(m) = "0"
                            End Select
                        Next
                        ' Joining a single-element array gives the same string as New
                        ' String(strS).
                        fieldMatcher.Marc.Subfield = String.Join("", {New String(strS)})

                    Case "008"
                        ' A fresh code holder is made for each 008 row and receives the previous
                        ' instance.
                        codes = New CountryLanguageCodes(codes)
                        ' The 008 is a fixed-position string, so each subfield delimiter is
                        ' deleted along with the one character after it, normally the subfield
                        ' code.
                        If fieldMatcher.Marc.Subfield.IndexOf(Chr(31)) > -1 Then
                            fieldMatcher.Marc.Subfield = Regex.Replace(fieldMatcher.Marc.Subfield, "\x1F.?", "")
                        End If
                        ' A 008 of any other length is padded with spaces or cut to exactly 40
                        ' characters. The fixed offsets used below rely on that length.
                        If fieldMatcher.Marc.Subfield.Length <> 40 Then
                            'ensure data at 008/00-05 if not has numeric
                            If Not Regex.IsMatch(fieldMatcher.Marc.Subfield, "^[0-9]{6}") Then
                                ' When the first six characters are not all digits, any leading
                                ' digits are removed and the server date, formatted as yyMMdd, is
                                ' put in front. ServerDate must be in yyyyMMdd form or ParseExact
                                ' throws.
                                Dim replaceText As String = Regex.Replace(fieldMatcher.Marc.Subfield, "^[0-9]+", "")
                                Dim cloneDate As Date = Date.ParseExact(ServerDate, "yyyyMMdd", New CultureInfo("en"))
                                fieldMatcher.Marc.Subfield = cloneDate.ToString("yyMMdd", New CultureInfo("en")) & replaceText
                            End If
                            ''ensure data with 1,2,3 element and less 
                            fieldMatcher.Marc.Subfield = Mid(fieldMatcher.Marc.Subfield & New String(" ", 40), 1, 40)
                        End If
                        ' This also runs on a 40-character 008. If positions 00 to 05 contain a
                        ' space, they are replaced with ServerDate from its third character on,
                        ' which is six characters for a yyyyMMdd value.
                        If Mid(fieldMatcher.Marc.Subfield, 1, 6).Trim.Length <> 6 Then fieldMatcher.Marc.Subfield = Mid(ServerDate, 3) & Mid(fieldMatcher.Marc.Subfield, 7)
                        ' 008/06 must be one of the listed date-type codes or "|". Anything else
                        ' is replaced with "|".
                        If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 7, 1), "[bcdeikmnpqrstu\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(6, 1).Insert(6, "|")
                        ' Date1 (008/07-10) must be four characters from the allowed set.
                        ' Otherwise 008/06-10 is rebuilt from the 260 field, or from 264 when
                        ' there is no 260.
                        If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 8, 4), "[0-9\-\+\|\#u]{4}") Then
                            pubTag = New TagCaptionMatcher(pubTag)
                            pubTag.TagId = ""
                            ' 260 is preferred over 264. If neither exists, TagId stays empty, and
                            ' whatever MatchesTagWithCaption does with an empty tag decides
                            ' res260264.
                            If pubTag.TagId = "" Then If x.Any(Function(o As MARCRow) o.TagID = "260") Then pubTag.TagId = "260"
                            If pubTag.TagId = "" Then If x.Any(Function(o As MARCRow) o.TagID = "264") Then pubTag.TagId = "264"
                            ' The default "nuuuu" writes "n" as the date type and an unknown Date1
                            ' when no usable year is found.
                            Dim strPubdate As String = "nuuuu"
                            Dim yearPubdate As String = ""
                            Dim res260264 As MARCRow = x.FirstOrDefault(AddressOf pubTag.MatchesTagWithCaption)
                            If res260264 IsNot Nothing Then
                                ' The year is searched in the whole field text, lowered, with the
                                ' leading-article pattern and the character class above removed.
                                yearPubdate = Regex.Replace(Regex.Replace(res260264.Subfield.ToLower, regText, ""), diaTH, "")
                                ' The third alternative accepts any two adjacent digits, so the
                                ' test passes whenever the text holds at least two digits in a
                                ' row.
                                If Regex.IsMatch(yearPubdate, "(\d{4})|(\d{3}.{0,1})|(\d{2}.{0,2})") Then
                                    yearPubdate = Regex.Match(yearPubdate, "\d+").ToString()
                                    ' The first run of digits anywhere in the text is used, which
                                    ' need not be the run that passed the test. "1 ed. 1985" gives
                                    ' "1" and so "s1uuu". A run of "199" gives "s199u"; "19850"
                                    ' gives "s1985".
                                    strPubdate = "s" & Mid(yearPubdate & "uuuu", 1, 4)
                                End If
                            End If

                            ' Five characters replace 008/06-10, so the date type is overwritten
                            ' together with Date1.
                            fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(6, 5).Insert(6, strPubdate)
                        End If
                        ' At National and Minimal level, Date2 (008/11-14) becomes "uuuu" when it
                        ' is invalid, unless the date type is "s".
                        If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                            If Mid(fieldMatcher.Marc.Subfield, 7, 1) <> "s" AndAlso Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 12, 4), "[0-9\-\+\|\#u]{4}") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(11, 4).Insert(11, "uuuu")
                        End If
                        ' Apostrophes are doubled and spaces become "#" before the lookup. The
                        ' value written back on a match is this altered, lowered form, so "th " is
                        ' stored as "th#".
                        codes.CountryCode = Mid(fieldMatcher.Marc.Subfield, 16, 3).Replace("'", "''").Replace(" ", "#")
                        If DsCat.Country.FirstOrDefault(AddressOf codes.MatchesCountryCode) IsNot Nothing Then
                            fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(15, 3).Insert(15, codes.CountryCode.ToLower)
                        Else
                            ' Unknown codes are mapped only when they contain "tha" (written as
                            ' "th ") or a US form (written as "xxu"). Any other unknown code is
                            ' left as it is.
                            Select Case True
                                Case Regex.IsMatch(codes.CountryCode, "(tha)", RegexOptions.IgnoreCase)
                                    fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(15, 3).Insert(15, "th ")
                                Case Regex.IsMatch(codes.CountryCode, "((us\s)|(us\#)|(usa))", RegexOptions.IgnoreCase)
                                    fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(15, 3).Insert(15, "xxu")
                            End Select
                        End If
                        ' The language code at 008/35-37 is prepared the same way as the country
                        ' code and written back lowercased when the language table matches it.
                        codes.LangCode = Mid(fieldMatcher.Marc.Subfield, 36, 3).Replace("'", "''").Replace(" ", "#")
                        If libConfig.DsCat.Language.FirstOrDefault(AddressOf codes.MatchesLangCode) IsNot Nothing Then
                            fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(35, 3).Insert(35, codes.LangCode.ToLower)
                        Else
                            ' An unknown language is guessed from 245 $a, which is read up to the
                            ' next control character (the next delimiter). Any character in the
                            ' pattern's range gives "tha", otherwise "eng". Without a 245, the
                            ' title is empty and "eng" is used.
                            Dim strTitle As String = ""
                            Dim rec As MARCRow = x.FirstOrDefault(Function(o As MARCRow) o.TagID = "245")
                            If rec IsNot Nothing Then strTitle = Regex.Match(rec.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString()
                            Dim blnTH As Boolean = Regex.IsMatch(strTitle, ".*[ก-ฮ].*")
                            If blnTH <> True Then
                                fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(35, 3).Insert(35, "eng")
                            Else
                                fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(35, 3).Insert(35, "tha")
                            End If
                        End If

                        ' 008/39 must be "#", "c", "d", "u" or "|". A space is not in that class,
                        ' so a space becomes "#" and any other invalid character becomes "d".
                        If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 40, 1), "[#cdu\|]") Then
                            Select Case Mid(fieldMatcher.Marc.Subfield, 40, 1)
                                Case " "
                                    fieldMatcher.Marc.Subfield = Mid(fieldMatcher.Marc.Subfield, 1, 39) & "#"
                                Case Else
                                    fieldMatcher.Marc.Subfield = Mid(fieldMatcher.Marc.Subfield, 1, 39) & "d"
                            End Select
                        End If

                        ' These checks run only at National or Minimal level. Mid positions are
                        ' 1-based and Remove positions 0-based, so Mid(s, 24, 1) and Remove(23, 1)
                        ' refer to the same 008/23. Each failed position gets a fixed fill value.
                        Select Case eMtype
                            Case MaterialType.Book
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 24, 1), "[\#abcdfoqrs\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(23, 1).Insert(23, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 30, 1), "[01\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(29, 1).Insert(29, "0")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 31, 1), "[01\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(30, 1).Insert(30, "0")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 32, 1), "[01\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(31, 1).Insert(31, "0")
                                End If
                            Case MaterialType.ComputerFile
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 24, 1), "[\#oq\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(23, 1).Insert(23, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 27, 1), "[abcdefghijmuz\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(26, 1).Insert(26, "u")
                                End If
                            Case MaterialType.Map
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    ' The four relief characters (008/18-21) must all come from
                                    ' the class or all be "|". A mixed value is replaced as a
                                    ' whole with "####".
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 19, 4), "([\#abcdefgijkmz\s]{4}|[\|]{4})") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(18, 4).Insert(18, "####")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    ' 008/22-23 is checked as a pair: a first letter with its
                                    ' allowed second letters, or "##", "zz", "||" or two
                                    ' whitespace characters.
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 23, 2), "((##)|(a[abcdefgmnpuz])|(b[abcdefghijklorsuz])|(c[abcepuz])|(d[abcdefghl])|(zz)|(\|\|)|(\s\s))") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(22, 2).Insert(22, "##")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 30, 1), "[\#abcdfoqrs\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(29, 1).Insert(29, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 32, 1), "[01\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(31, 1).Insert(31, "0")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 34, 2), "([\#ejklnoprz\s]{2}|(\|\|))") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(33, 2).Insert(33, "##")
                                End If
                            Case MaterialType.Music
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    ' Form of composition (008/18-19) must be one of the listed
                                    ' two-letter codes or "||", otherwise "uu".
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 19, 2), "((a[n])|(b[dglt])|(c[abcghlnoprstyz])|(d[fv])|(f[glmt])|(g[m])|(h[y])|(j[z])|(m[cdioprsuz])|(n[cn])|(o[prv])|(p[gmoprstv])|(r[cdgipq])|(s[dgnptuy])|(t[cls])|(u[u])|(v[ir])|(w[z])|(z[az])|(\|\|))") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(18, 2).Insert(18, "uu")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 22, 1), "[\#defnu\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(21, 1).Insert(21, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(22, 1).Insert(22, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 34, 1), "[\#abcnu\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(33, 1).Insert(33, "#")
                                End If
                            Case MaterialType.Serial
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 23, 1), "[\#abcdefoqs\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(22, 1).Insert(22, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 25, 1), "[\#abcdefghiklmnopqrstuvwyz56\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(24, 1).Insert(24, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 26, 3), "(([\#abcdefghiklmnopqrstuvwyz56\s]{3})|(\|){3})") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(25, 3).Insert(25, "###")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 30, 1), "[01\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(29, 1).Insert(29, "0")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 34, 1), "[\#abcdefghijkluz\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(33, 1).Insert(33, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    ' For serials, 008/34 falls back to "|" rather than a blank or
                                    ' "0".
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 35, 1), "[012\|]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(34, 1).Insert(34, "|")
                                End If
                            Case MaterialType.Visual
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(22, 1).Insert(22, "#")
                                End If
                                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                                    If Not Regex.IsMatch(Mid(fieldMatcher.Marc.Subfield, 30, 1), "[\#abcdfoqrs\|\s]") Then fieldMatcher.Marc.Subfield = fieldMatcher.Marc.Subfield.Remove(29, 1).Insert(29, "#")
                                End If
                        End Select
                    ' This is a string comparison, so it catches every remaining tag that sorts at
                    ' or before "009", such as 001 to 007. These are handled as control fields:
                    ' delimiters are removed along with the character after each.
                    Case Is <= "009"
                        If fieldMatcher.Marc.Subfield.IndexOf(Chr(31)) > -1 Then
                            fieldMatcher.Marc.Subfield = Regex.Replace(fieldMatcher.Marc.Subfield, "\x1F.?", "")
                        End If
                    Case Else
                        ' Data fields start here. The context takes fieldMatcher as its Filter, so
                        ' edits made through .Filter.Marc change the current row directly.
                        subfieldCtx = New SubfieldContext(subfieldCtx)
                        With subfieldCtx
                            .Filter = fieldMatcher
                            ' Exit Select jumps to the blank check at the end of the loop, so a
                            ' blank data field is removed from the table.
                            If .Filter.Marc.Subfield.Trim() = "" Then Exit Select
                            ' A leading delimiter is added so that splitting on Chr(31) always
                            ' yields subfields, with an empty first element.
                            If Not .Filter.Marc.Subfield.StartsWith(Chr(31)) Then .Filter.Marc.Subfield = Chr(31) & .Filter.Marc.Subfield
                            ' At National level, for the listed tags and only when there is no $6,
                            ' a non-blank indicator that no DsCat.Indicator row satisfies through
                            ' the matcher's predicate is reset. 342 and the linking-note tags use
                            ' their own predicates and fill values.
                            If UCLevel = VerifyLevel.National Then
                                Select Case .Filter.Marc.TagID
                                    Case "306", "307", "340", "343", "351", "352", "363", "365", "366", "383", "507", "514", "534", "536", "541", "542", "546", "552", "555", "562", "583", "584"
                                        If Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString() = "" Then
                                            If .Filter.Marc.Indicator1.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesFirstIndicator) Is Nothing Then .Filter.Marc.Indicator1 = "#"
                                            If .Filter.Marc.Indicator2.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesSecondIndicator) Is Nothing Then .Filter.Marc.Indicator2 = "#"
                                        End If
                                    Case "342"
                                        If Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString() = "" Then
                                            If .Filter.Marc.Indicator1.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesFirstIndicatorAlt) Is Nothing Then .Filter.Marc.Indicator1 = "0"
                                            If .Filter.Marc.Indicator2.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesSecondIndicatorAlt) Is Nothing Then .Filter.Marc.Indicator2 = "0"
                                        End If
                                    Case "505", "510", "767", "770", "774", "776", "787", "886"
                                        If Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString() = "" Then
                                            If .Filter.Marc.Indicator1.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesFirstIndicatorRepeat) Is Nothing Then .Filter.Marc.Indicator1 = "0"
                                            If .Filter.Marc.Indicator2.Trim() <> "" AndAlso libConfig.DsCat.Indicator.FirstOrDefault(AddressOf .Filter.MatchesSecondIndicatorRepeat) Is Nothing Then .Filter.Marc.Indicator2 = "#"
                                        End If
                                End Select
                            End If
                            ' 020 with no $a text, or 022 with none, is emptied and removed.
                            ' Otherwise the checks depend on leader index 7: "m" for 020 and "s"
                            ' for 022.
                            If .Filter.Marc.TagID = "020" OrElse .Filter.Marc.TagID = "022" Then
                                Dim dsV As String = Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString()
                                If dsV.Trim() = "" Then
                                    .Filter.Marc.Subfield = ""
                                Else
                                    Dim idv As String = x.FirstOrDefault(Function(o As MARCRow) o.TagID = "ldr").Subfield
                                    Dim itm As String = Mid(idv, 8, 1)
                                    Select Case True
                                        Case .Filter.Marc.TagID = "020" AndAlso itm = "m"
                                            ' The ISBN checks apply only when the field has no $y
                                            ' or $z text.
                                            If Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "" Then
                                                ' $a must be at least 10 characters and start with
                                                ' 10 to 13 digits, "X", hyphens or whitespace.
                                                ' Otherwise the whole field is emptied.
                                                If dsV.Length < 10 OrElse Not Regex.IsMatch(dsV, "^[0-9X\-\s]{10,13}") Then
                                                    .Filter.Marc.Subfield = ""
                                                Else
                                                    ' Hyphens are removed from the first 13 characters
                                                    ' of the whole subfield string, including the
                                                    ' delimiter and "a". For example,
                                                    ' Chr(31)&"a974-123-456-7 (pbk.)" becomes
                                                    ' Chr(31)&"a974123456-7 (pbk.)", because the last
                                                    ' hyphen lies past character 13.
                                                    If Mid(dsV, 1, 13).IndexOf("-") > -1 Then
                                                        Dim ss As String = Mid(.Filter.Marc.Subfield, 1, 13)
                                                        Dim ee As String = Mid(.Filter.Marc.Subfield, 14)
                                                        .Filter.Marc.Subfield = ss.Replace("-", "") & ee
                                                    End If
                                                End If
                                            End If
                                        Case .Filter.Marc.TagID = "022" AndAlso itm = "s"
                                            ' As with 020, the ISSN checks are skipped when $y or
                                            ' $z has text.
                                            If Regex.Match(.Filter.Marc.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "" Then
                                                ' $a must have at least 8 characters, and its first
                                                ' 8 must be digits, "X", hyphens or whitespace.
                                                If dsV.Length < 8 OrElse Not Regex.IsMatch(dsV, "^[0-9X\-\s]{8}") Then
                                                    .Filter.Marc.Subfield = ""
                                                Else
                                                    ' When the fifth $a character is not a hyphen, the
                                                    ' first nine characters (delimiter, code and seven
                                                    ' characters) have their hyphens removed, and a
                                                    ' hyphen is inserted after the fourth digit.
                                                    ' Chr(31)&"a12345678" becomes Chr(31)&"a1234-5678".
                                                    If Mid(dsV, 5, 1) <> "-" Then
                                                        Dim ss As String = Mid(.Filter.Marc.Subfield, 1, 9)
                                                        Dim ee As String = Mid(.Filter.Marc.Subfield, 10)
                                                        .Filter.Marc.Subfield = ss.Replace("-", "").Insert(6, "-") & ee
                                                    End If
                                                End If

                                            End If
                                    End Select
                                End If
                            End If
                            ' Without RDA output, every $a is removed from 336 to 338, which
                            ' leaves those fields blank and so removes them. $e rda is removed
                            ' from 040.
                            If Not libConfig.RDAFormat Then
                                If (.Filter.Marc.TagID() = "336" OrElse .Filter.Marc.TagID() = "337") OrElse .Filter.Marc.TagID() = "338" Then
                                    .Filter.Marc.Subfield = Regex.Replace(.Filter.Marc.Subfield, "\x1F[a][^\p{C}]+", "")
                                ElseIf .Filter.Marc.TagID() = "040" Then
                                    .Filter.Marc.Subfield = Regex.Replace(.Filter.Marc.Subfield, "\x1F[e](rda)", "")
                                End If
                            End If
                            Select Case .Filter.Marc.TagID()
                                ' $c and $d become spaces, which merges their text into the
                                ' preceding subfield, and runs of whitespace collapse to one
                                ' space.
                                Case "050", "060", "082"
                                    .Filter.Marc.Subfield = .Filter.Marc.Subfield.Replace(Chr(31) & "c", " ").Replace(Chr(31) & "d", " ")
                                    .Filter.Marc.Subfield = Regex.Replace(.Filter.Marc.Subfield, "\s{2,}", " ")
                                    ' A field that began with $c or $d now starts with a space, so
                                    ' it is emptied and removed.
                                    If Not .Filter.Marc.Subfield.StartsWith(Chr(31)) Then .Filter.Marc.Subfield = ""
                                Case "850"
                                    .Filter.Marc.Subfield = .Filter.Marc.Subfield.Replace(Chr(31) & "b", " ").Replace(Chr(31) & "c", " ")
                                    .Filter.Marc.Subfield = Regex.Replace(.Filter.Marc.Subfield, "\s{2,}", " ")
                                    If Not .Filter.Marc.Subfield.StartsWith(Chr(31)) Then .Filter.Marc.Subfield = ""
                            End Select
                            ' Splitting yields one element per subfield, code letter first.
                            ' Elements accepted by the matcher's IsShortString predicate are
                            ' dropped before the walk.
                            .Values = .Filter.Marc.Subfield.Split(Chr(31)).ToList
                            .Values.RemoveAll(AddressOf .Filter.IsShortString)
                            subfieldCur = New SubfieldCursor(subfieldCur)
                            subfieldCur.Parent = subfieldCtx
                            ' The cursor walks from the last element down, so RemoveAt during the
                            ' walk never skips an element.
                            subfieldCur.Index = subfieldCur.Parent.Values.Count - 1
                            With subfieldCur
                                Do While .Index >= 0
                                    ' Leading whitespace is trimmed from every element at every
                                    ' level. This matters for the spaces that the $c, $d, $b
                                    ' merges may leave.
                                    .Parent.Values(.Index) = .Parent.Values(.Index).TrimStart()
                                    Select Case UCLevel
                                        Case VerifyLevel.National
                                            Select Case .Parent.Filter.Marc.TagID()
                                                Case "306", "307", "340", "342", "343", "351", "352", "363", "365", "366", "383", "505", "507", "510", "514", "534", "536", "541", "542", "546", "552", "555", "562", "583", "584", "767", "770", "774", "776", "787", "886", "050", "060", "082"
                                                    ' At National level, for the listed tags, an element
                                                    ' is dropped when no DsCat.Subfield row satisfies
                                                    ' MatchesSubfieldValue for the cursor's current
                                                    ' element.
                                                    If Not libConfig.DsCat.Subfield.Any(AddressOf .MatchesSubfieldValue) Then
                                                        .Parent.Values.RemoveAt(.Index)
                                                    End If
                                            End Select
                                    End Select
                                    .Index -= 1
                                Loop
                            End With
                            ' The subfields are rebuilt with a leading delimiter. If none survive,
                            ' the field is blank and gets removed.
                            If .Values.Count > 0 Then
                                .Filter.Marc.Subfield = Chr(31) & String.Join(Chr(31), .Values)
                            Else
                                .Filter.Marc.Subfield = ""
                            End If
                        End With
                End Select
                ' Every branch, including the leader and 008, ends here. A blank field is removed,
                ' and any other field has its edited values copied back into the table row.
                If fieldMatcher.Marc.Subfield.Trim = "" Then
                    x.Rows.RemoveAt(row)
                    Continue For
                Else
                    x.Rows(row).ItemArray = fieldMatcher.Marc.ItemArray
                End If
            Next
            ' The record is rebuilt from the repaired table. Rows removed above are absent from
            ' the output.
            result = regenMarc(x)
        End If
        Return result
    End Function
 
End Class
