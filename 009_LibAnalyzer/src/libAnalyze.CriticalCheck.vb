' Validates one MARC record and collects Thai error messages for the caller. The record is held as
' rows of tag, indicators and a subfield string whose subfields are split by character 0x1F. A
' single method runs its checks in a fixed order: an early exit for UCProject records with 773
' subfield t, then presence and count rules on key fields, then rules driven by the leader. After
' that come repeatability checks against the DsCat tag table and per-row checks of leader
' positions, 008 positions by material type, indicators, subfields and ISBN/ISSN shape. It reads
' class settings (UCProject, HoldingFlag, RDAFormat, UCLevel, LocalBibTag) and finishes by passing
' the list to checkLinkage and removing duplicate messages.
Imports System.Text.RegularExpressions

Partial Public Class libAnalyze

    ''' <summary>
    ''' The caller's list is replaced, never appended to, so any messages it held before the call
    ''' are lost; the final de-duplicated list is also assigned back through the ByRef parameter.
    ''' </summary>
    Private Sub checkCritical(ByVal marcDict As dsCatalog.MARCDataTable, ByRef errors As List(Of String), ByVal mtype As MaterialType)
        errors = New List(Of String)

        Dim CutChar As String = "[\p{P}\p{S}\s]"

        ' A 773 carrying subfield t adds this one message and returns at once, skipping every
        ' later check, checkLinkage and the de-duplication.
        If UCProject Then
            If marcDict.Any(Function(o) o.TagID = "773" AndAlso Regex.IsMatch(o.Subfield, "\x1F[t]")) Then
                errors.Add("บทความวารสารไม่นำเข้าระบบ")
                Exit Sub
            End If
        End If

        If Not marcDict.Any(Function(o) o.TagID = LocalBibTag) Then
            errors.Add("ไม่พบเขตข้อมูล " & LocalBibTag)
        End If

        If Not marcDict.Any(Function(o) o.TagID = "008") Then
            errors.Add("ไม่พบเขตข้อมูล 008")
        End If

        If Not marcDict.Any(Function(o) o.TagID = "245") Then
            errors.Add("ไม่พบเขตข้อมูล 245")
        End If

        ' The four main-entry tags share one limit, so a record with both 100 and 110 fails here
        ' even though each tag appears once.
        If marcDict.Where(Function(o) o.TagID = "100" OrElse o.TagID = "110" OrElse o.TagID = "111" OrElse o.TagID = "130").Count() > 1 Then
            errors.Add("พบเขตข้อมูล ชื่อผู้แต่ง มากกว่า 1 เขตข้อมูล")
        End If

        ' A row with TagID "ldr" must exist: FirstOrDefault returns Nothing otherwise and reading
        ' Subfield from it throws.
        Dim ldrVal = marcDict.FirstOrDefault(Function(o) o.TagID = "ldr").Subfield

        If UCProject AndAlso Not HoldingFlag Then
            ' Mid is 1-based, so start 7 with length 2 reads leader positions 06-07 (0-based);
            ' "as" means type a with bibliographic level s, and only such records must carry an
            ' 850 or 866 when HoldingFlag is off.
            If Mid(ldrVal, 7, 2) = "as" Then
                If marcDict.Where(Function(o) o.TagID = "850" OrElse o.TagID = "866").Count() = 0 Then
                    errors.Add("ไม่พบเขตข้อมูล 850 หรือ 866")
                End If
            End If
        End If

        If RDAFormat Then
            ' Mid start 19 reads leader position 18, the same position the ldrDef table below
            ' calls "18".
            If Mid(ldrVal, 19, 1) = "i" Then
                If Not marcDict.Any(Function(o) o.TagID = "336" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]")) Then
                    errors.Add("ไม่พบเขตข้อมูล 336 เขตข้อมูลย่อย a")
                End If
                If Not marcDict.Any(Function(o) o.TagID = "337" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]")) Then
                    errors.Add("ไม่พบเขตข้อมูล 337 เขตข้อมูลย่อย a")
                End If
                If Not marcDict.Any(Function(o) o.TagID = "338" AndAlso Regex.IsMatch(o.Subfield, "\x1F[a]")) Then
                    errors.Add("ไม่พบเขตข้อมูล 338 เขตข้อมูลย่อย a")
                End If
                ' The pattern is unanchored but needs subfield e to begin with "rda" directly
                ' after the delimiter, so "\x1FeRDA" or "\x1Fe rda" fails.
                If Not marcDict.Any(Function(o) o.TagID = "040" AndAlso Regex.IsMatch(o.Subfield, "\x1F[e](rda)")) Then
                    errors.Add("ไม่พบเขตข้อมูล 040 เขตข้อมูลย่อย erda")
                End If
            End If
        End If

        ' Leader position 07; it is reused below to choose between the ISBN and ISSN checks.
        Dim bibLevel = Mid(ldrVal, 8, 1)

        If bibLevel = "m" Then
            ' The lookbehind captures the text of the first y or z subfield; an empty result means
            ' the 022 has neither, so a monograph fails if any 022 carries a plain ISSN in
            ' subfield a, while a 022 holding only y or z passes.
            If marcDict.Any(Function(o) o.TagID = "022" AndAlso Regex.Match(o.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "") Then
                errors.Add("เขตข้อมูล ISBN/ISSN ไม่สอดคล้องกับค่าของ Bib Level")
            End If
        ElseIf bibLevel = "s" Then
            ' Mirror of the monograph rule: a serial fails if any 020 lacks a y or z subfield.
            If marcDict.Any(Function(o) o.TagID = "020" AndAlso Regex.Match(o.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "") Then
                errors.Add("เขตข้อมูล ISBN/ISSN ไม่สอดคล้องกับค่าของ Bib Level")
            End If
        ElseIf bibLevel = "a" Then
            If UCProject Then
                errors.Add("ระเบียนบทความวารสารไม่สามารถนำเข้าฐานสหบรรณานุกรมได้")
            End If
        End If

        Dim bibs = marcDict.Where(Function(o) o.TagID = LocalBibTag)

        If bibs.Count() > 1 Then
            errors.Add("เขตข้อมูล """ & LocalBibTag & """ ซ้ำ")
        ElseIf bibs.Count() = 1 Then
            ' String comparison keeps control fields 001-009 out of this rule, since they have no
            ' subfields; for a data field such as "090" the configured LocalBibSubfield must hold
            ' non-blank text.
            If bibs(0).TagID > "009" AndAlso _
                Regex.Match(bibs(0).Subfield, "(?<=\x1F[" & libConfig.LocalBibSubfield & "])[^\p{C}]+").ToString().Trim() = "" Then
                errors.Add("เขตข้อมูล " & LocalBibTag & " ไม่พบเขตข้อมูลย่อย " & libConfig.LocalBibSubfield)
            End If
        End If

        ' Tags in rptTags get per-field checks at every verify level; tags only in rptAll get them
        ' only at National level (see the filter inside the Else branch below).
        Dim rptTags() As String = {"020", "022", "100", "110", "111", "130", "245", "250", "260", "300", "600", "610", "611", "630", "648", "650", "651", "655", "700", "710", "711", "800", "810", "811", "830"}

        Dim rptAll() As String = {"041", "042", "043", "044", "045", "046", "047", "048", "050", "051", "052", "060", "061", "070", "071", "072", "080", "082", "083", "084", "085", "086", "088", "210", "222", "240", "242", "243", "246", "247", "254", "255", "256", "257", "258", "263", "270", "310", "321", "336", "337", "338", "355", "357", "362", "380", "381", "382", "384", "440", "490", "500", "501", "502", "504", "506", "508", "511", "513", "515", "516", "518", "520", "521", "522", "524", "525", "526", "530", "533", "535", "538", "540", "544", "545", "547", "550", "556", "561", "563", "565", "567", "580", "581", "585", "586", "588", "656", "657", "658", "662", "720", "730", "740", "751", "752", "753", "754", "760", "762", "765", "772", "773", "775", "777", "780", "785", "786", "800", "810", "811", "830", "850", "852", "880", "887", "100", "110", "111", "130", "245", "250", "300", "600", "610", "611", "630", "648", "650", "651", "655", "700", "710", "711", "800", "810", "811", "830"}

        ' Every tag here also appears in rptAll, so within the per-row loop these tags follow the
        ' rptAll level rule.
        Dim rptNoInd() As String = {"246", "254", "255", "256", "257", "362", "440", "490", "511", "533"}

        ' For these tags subfield a must come first unless the field carries a subfield 6.
        Dim rptSubfieldNatStd() As String = {"100", "110", "111", "130", "245", "700", "710", "711", "800", "810", "811", "830"}

        ' These tags are also in rptAll but are checked field by field at every level, not only at
        ' National.
        Dim rptNoRepeat() As String = {"773", "780", "785", "786"}

        For Each tagStr In marcDict.Select(Function(o) o.TagID).Distinct()
            ' Tags outside these three lists get no repeatability check, and of them only the leader
            ' and 008 get the per-field checks below.
            If Not rptTags.Contains(tagStr) AndAlso Not rptAll.Contains(tagStr) AndAlso Not rptNoInd.Contains(tagStr) Then
                Continue For
            End If

            ' A listed tag with no row in DsCat.Tag is reported as not permitted and skips the
            ' repeatability test.
            Dim tagDef As dsCatalog.TagRow = DsCat.Tag.FirstOrDefault(Function(o) o.ID = tagStr)

            If tagDef Is Nothing Then
                errors.Add("เขตข้อมูล " & tagStr & " ไม่อนุญาตให้ใช้งาน")
                Continue For
            End If

            If Not tagDef.Repeatable Then
                ' Counts whole fields with this tag, so two 245 rows fail when the 245 definition
                ' is not repeatable.
                If marcDict.Where(Function(o) o.TagID = tagStr).Count() > 1 Then
                    errors.Add("เขตข้อมูล " & tagStr & " ไม่สามารถซ้ำได้")
                End If
            End If
        Next

        For Each r In marcDict
            ' The leader and 008 always pass this filter; other tags need to be in one of the
            ' three lists.
            If r.TagID <> "ldr" AndAlso r.TagID <> "008" AndAlso Not rptTags.Contains(r.TagID) AndAlso Not rptAll.Contains(r.TagID) AndAlso Not rptNoInd.Contains(r.TagID) Then
                Continue For
            End If

            If r.TagID = "ldr" Then
                ' Each tuple is label, pattern, 0-based start, length; for the leader "00714cam
                ' a2200205 a 4500", position 05 is "c", 07 is "m", 12-16 is "00205" and 20-23 is
                ' "4500".
                Dim ldrDef() As Tuple(Of String, String, Integer, Integer) = {
                    New Tuple(Of String, String, Integer, Integer)("00-04", "[0-9]{5}", 0, 5),
                    New Tuple(Of String, String, Integer, Integer)("05", "[acdnp]", 5, 1),
                    New Tuple(Of String, String, Integer, Integer)("06", "[acdefgijkmoprt]", 6, 1),
                    New Tuple(Of String, String, Integer, Integer)("07", "[abcdms]", 7, 1),
                    New Tuple(Of String, String, Integer, Integer)("08", "[\s#a]", 8, 1),
                    New Tuple(Of String, String, Integer, Integer)("09", "[\s#a]", 9, 1),
                    New Tuple(Of String, String, Integer, Integer)("10", "[2]", 10, 1),
                    New Tuple(Of String, String, Integer, Integer)("11", "[2]", 11, 1),
                    New Tuple(Of String, String, Integer, Integer)("12-16", "[0-9]{5}", 12, 5),
                    New Tuple(Of String, String, Integer, Integer)("17", "[\s#1234578uz]", 17, 1),
                    New Tuple(Of String, String, Integer, Integer)("18", "[\s#aciu]", 18, 1),
                    New Tuple(Of String, String, Integer, Integer)("19", "[\s#abc]", 19, 1),
                    New Tuple(Of String, String, Integer, Integer)("20", "[4]", 20, 1),
                    New Tuple(Of String, String, Integer, Integer)("21", "[5]", 21, 1),
                    New Tuple(Of String, String, Integer, Integer)("22", "[0]", 22, 1),
                    New Tuple(Of String, String, Integer, Integer)("23", "[0]", 23, 1)
                    }

                For Each t In ldrDef
                    ' Adding 1 converts the 0-based start to Mid's 1-based start; a short leader
                    ' gives a shorter or empty slice, which fails the pattern and reports that
                    ' position.
                    If Not Regex.IsMatch(Mid(r.Subfield, t.Item3 + 1, t.Item4), t.Item2) Then
                        errors.Add("leader ตำแหน่งที่ " & t.Item1 & " ข้อมูลไม่ถูกต้อง")
                    End If
                Next
            ElseIf r.TagID = "008" Then
                ' 008 positions are checked only at National or Minimal level, and each Mid start
                ' is the reported 0-based position plus 1.
                If UCLevel = VerifyLevel.National OrElse UCLevel = VerifyLevel.Minimal Then
                    Select Case mtype
                        Case MaterialType.Book
                            ' Quantifiers like {4} on a 4-character slice make every one of the
                            ' four characters match the class.
                            If Not Regex.IsMatch(Mid(r.Subfield, 19, 4), "[\#abcdefghijklmop\|\s]{4}") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 18-21 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 25, 4), "[\#abcdefgijklmnopqrstuvwyz256\|\s]{4}") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 24-27 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 29, 1), "[\#acfilmosuz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 28 ข้อมูลไม่ถูกต้อง")
                            End If
                            ' Unlike its neighbours this class has no space or "#", so a blank
                            ' position 33 is reported for books.
                            If Not Regex.IsMatch(Mid(r.Subfield, 34, 1), "[01defhijmpsu\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 33 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 35, 1), "[\#abcd\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 34 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.ComputerFile
                            If Not Regex.IsMatch(Mid(r.Subfield, 23, 1), "[\#abcdefgj\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 29, 1), "[\#acfilmosuz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 28 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.Map
                            If Not Regex.IsMatch(Mid(r.Subfield, 26, 1), "[abcdefguz\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 25 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 29, 1), "[\#acfilmosuz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 28 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.Music
                            If Not Regex.IsMatch(Mid(r.Subfield, 21, 1), "[abcdeghijklmnuz\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 20 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 24, 1), "[\#abcdfoqrs\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 23 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 25, 6), "[\#abcdefghikrsz\|\s]{6}") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 24-29 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 31, 2), "[\#abcdefghijklmnoprstz\|\s]{2}") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 30-31 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.Serial
                            If Not Regex.IsMatch(Mid(r.Subfield, 19, 1), "[\#abcdefghijkmqstuwz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 18 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 20, 1), "[nrux\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 19 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 22, 1), "[\#dlmnpw\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 21 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 24, 1), "[\#abcdfoqrs\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 23 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 29, 1), "[\#acfilmosuz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 28 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.Visual
                            If Not Regex.IsMatch(Mid(r.Subfield, 19, 3), "(([0-9]{3})|(\-){3}|(n){3}||(-\|){3})") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 18-20 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 29, 1), "[\#acfilmosuz\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 28 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 34, 1), "[abcdfgiklmnopqrstvwz\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 33 ข้อมูลไม่ถูกต้อง")
                            End If
                            If Not Regex.IsMatch(Mid(r.Subfield, 35, 1), "[aclnuz\|]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 34 ข้อมูลไม่ถูกต้อง")
                            End If
                        Case MaterialType.Mixed
                            If Not Regex.IsMatch(Mid(r.Subfield, 24, 1), "[\#abcdfoqrs\|\s]") Then
                                errors.Add("เขตข้อมูล 008 ตำแหน่งที่ 23 ข้อมูลไม่ถูกต้อง")
                            End If
                    End Select
                End If
            Else
                ' Example: a 500 field is skipped at Minimal level but checked at National level,
                ' while 245 (in rptTags) is checked at every level.
                If Not rptTags.Contains(r.TagID) AndAlso Not rptSubfieldNatStd.Contains(r.TagID) AndAlso Not rptNoRepeat.Contains(r.TagID) AndAlso (UCLevel <> VerifyLevel.National OrElse Not rptAll.Contains(r.TagID)) Then
                    Continue For
                End If

                ' A blank indicator is never checked; a tag with no definitions for this position
                ' accepts any indicator.
                If r.Indicator1.Trim() <> "" Then
                    Dim indDef = DsCat.Indicator.Where(Function(o) o.TagID = r.TagID AndAlso o.No = 1)
                    If indDef IsNot Nothing AndAlso indDef.Count() > 0 Then
                        ' The record's indicator is the Like pattern and the definition Name the
                        ' text, so wildcard characters in the record's indicator, such as "?" or
                        ' "#", can match a defined value.
                        Dim ind = indDef.FirstOrDefault(Function(o) o.Name Like r.Indicator1)
                        If ind Is Nothing Then
                            errors.Add("เขตข้อมูล " & r.TagID & " Indicator ตำแหน่งที่ 1 ไม่ถูกต้อง")
                        End If
                    End If
                End If

                If r.Indicator2.Trim() <> "" Then
                    Dim indDef = DsCat.Indicator.Where(Function(o) o.TagID = r.TagID AndAlso o.No = 2)
                    If indDef IsNot Nothing AndAlso indDef.Count() > 0 Then
                        Dim ind = indDef.FirstOrDefault(Function(o) o.Name Like r.Indicator2)
                        If ind Is Nothing Then
                            errors.Add("เขตข้อมูล " & r.TagID & " Indicator ตำแหน่งที่ 2 ไม่ถูกต้อง")
                        End If
                    End If
                End If

                ' Splitting on 0x1F leaves each subfield with its code as its first character;
                ' text before the first delimiter is empty and removed, but if present it is
                ' treated as a subfield too.
                Dim subs As List(Of String) = r.Subfield.Split(Chr(&H1F)).ToList()
                subs.RemoveAll(Function(o) o = "")

                ' Example: "\x1Fatitle\x1Fbrest\x1Faagain" yields codes a and b, and code a counts
                ' twice at the repeatability check.
                For Each sb In subs.Select(Function(o) Mid(o, 1, 1)).Distinct()
                    If sb = "_" Then
                        Continue For
                    End If

                    ' Each distinct code must be defined for this tag; an undefined code is
                    ' reported once and skips the repeatability test.
                    Dim sfDef As dsCatalog.SubfieldRow = DsCat.Subfield.FirstOrDefault(Function(o) o.TagID = r.TagID AndAlso o.SubfieldID = sb)

                    If sfDef Is Nothing Then
                        errors.Add("เขตข้อมูล " & r.TagID & " เขตข้อมูลย่อย " & sb & " ไม่อนุญาตให้ใช้งาน")
                        Continue For
                    End If

                    If Not sfDef.Repeatable AndAlso subs.Where(Function(o) Mid(o, 1, 1) = sb).Count() > 1 Then
                        errors.Add("เขตข้อมูล " & r.TagID & " เขตข้อมูลย่อย " & sb & " ไม่สามารถซ้ำได้")
                    End If
                Next

                ' Fields linked to another script through subfield 6 are exempt from the
                ' subfield-a-first rule.
                If Regex.Match(r.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString().Trim() = "" Then
                    If rptSubfieldNatStd.Contains(r.TagID) Then
                        If Not r.Subfield.Trim().StartsWith(Chr(&H1F) & "a") Then
                            errors.Add("เขตข้อมูล " & r.TagID & " เขตข้อมูลย่อย a ต้องลงรายการเป็นตำแหน่งแรก")
                        End If
                    End If
                End If

                ' Only a 020 on a monograph is validated, and only when it has no y or z subfield.
                If r.TagID = "020" AndAlso bibLevel = "m" Then
                    If Regex.Match(r.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "" Then
                        Dim isbnValue = Regex.Match(r.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString()

                        ' Keeps the leading run of at least ten digits or X, so "9789740212345
                        ' (pbk.)" becomes "9789740212345", while a hyphenated "974-02-1234-5"
                        ' yields "974"-less empty text and fails below.
                        isbnValue = Regex.Match(isbnValue, "^([0-9X]{10,})", RegexOptions.IgnoreCase).ToString()

                        If isbnValue = "" Then
                            errors.Add("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก")
                        ElseIf Not Regex.IsMatch(isbnValue, "^([0-9]{13}|([0-9]{12}X)|[0-9]{10}|([0-9]{9}X))$", RegexOptions.IgnoreCase) Then
                            errors.Add("ISBN ต้องเป็นตัวเลขหรือ X ความยาว 10 หรือ 13 หลัก")
                        ElseIf Not Isbn.CheckDigit(isbnValue) Then
                            errors.Add("ISBN ข้อมูลไม่ถูกต้อง")
                        End If
                    End If
                ElseIf r.TagID = "022" AndAlso bibLevel = "s" Then
                    If Regex.Match(r.Subfield, "(?<=\x1F[yz])[^\p{C}]+").ToString() = "" Then
                        Dim isbnValue = Regex.Match(r.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString()

                        ' Captures four digits, a hyphen and at least four digits or X from the
                        ' start of the first subfield a.
                        isbnValue = Regex.Match(isbnValue, "^([0-9]{4}\-[0-9X]{4,})", RegexOptions.IgnoreCase).ToString()

                        ' The capture must be exactly 9 characters: "1234-5678" passes,
                        ' "1234-56789" is 10 long and fails, and "12345678" without a hyphen
                        ' captures nothing and fails.
                        If isbnValue.Length <> 9 Then
                            errors.Add("ISSN ต้องเป็นตัวเลขหรือ X ความยาว 8 หลักและมีเครื่องหมาย -(ขีด) คั่นกลาง")
                        End If
                    End If
                End If
            End If
        Next

        ' checkLinkage receives the same list before duplicates are removed.
        checkLinkage(marcDict, errors)

        ' Several 020 fields with the same fault add the same message repeatedly; Distinct keeps
        ' one of each in first-seen order.
        errors = errors.Distinct().ToList()

    End Sub

End Class
