' Checks a MARC bibliographic record for format errors and reports them as Thai messages. The
' record arrives as a dictionary from tag to that tag's field strings, with the leader under the
' key "leader". checkMarcFormat first applies rules that span the whole record: required tags, a
' single main entry, ISBN/ISSN against the bib level, and the local bibid field. It then walks
' every tag below 900, checking the leader, the 008 positions and, for data fields, indicators and
' subfields against the BibTag, BibIndicator, BibSubfield, Country and Language tables in
' mngFile.Data. Each problem is appended to the ByRef errors string, so an empty result means no
' rule failed.
Imports BelsaVik.CatData
Imports System.Text.RegularExpressions
Partial Public Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Data fields must be two indicator characters followed by subfields, each starting with
    ''' ChrW(31) and a one-character code; ctrlTag names whichever tag carries the local bibid.
    ''' </summary>
    Private Sub checkMarcFormat(ctrlTag As String, marcDict As Dictionary(Of String, List(Of String)), ByRef errors As String)
        ' Any incoming value is discarded; every message below is added as a vbCrLf followed by
        ' its text.
        errors = ""
        ' Matches punctuation, symbols and whitespace, so removing these shows whether a field
        ' holds any real content.
        Dim regexBlankOnly = "[\p{P}\p{S}\s]"

        If Not marcDict.ContainsKey(ctrlTag) Then errors &= vbCrLf & "ไม่พบเขตข้อมูล local bibid"
        If Not marcDict.ContainsKey("008") Then errors &= vbCrLf & "ไม่พบเขตข้อมูล 008"
        If Not marcDict.ContainsKey("245") Then errors &= vbCrLf & "ไม่พบเขตข้อมูล 245"
        ' ContainsKey returns Booleans, and True counts as -1 when added, so two main-entry tags
        ' (for example 100 and 110) sum to -2 and fail the test, while one gives -1 and passes.
        If marcDict.ContainsKey("100") + marcDict.ContainsKey("110") + marcDict.ContainsKey("111") + marcDict.ContainsKey("130") < -1 Then errors &= vbCrLf & "พบเขตข้อมูล ชื่อผู้แต่ง มากกว่า 1 เขตข้อมูล"

        ' Leader position 7 (zero-based) is the bib level; this needs a "leader" entry of at least
        ' eight characters.
        Dim bibLevel = marcDict("leader")(0).Substring(7, 1)
        ' AndAlso binds tighter than OrElse, so this flags a monograph ("m") carrying 022 or a
        ' serial ("s") carrying 020.
        If bibLevel = "m" AndAlso marcDict.ContainsKey("022") OrElse
            bibLevel = "s" AndAlso marcDict.ContainsKey("020") Then
            errors &= vbCrLf & "เขตข้อมูล ISBN/ISSN ไม่สอดคล้องกับค่าของ Bib Level"
        End If
        ' The string comparison limits this check to a data-field tag such as "999". It must occur
        ' once and contain a subfield a followed by at least one non-control character.
        If ctrlTag > "009" AndAlso marcDict.ContainsKey(ctrlTag) Then
            If marcDict(ctrlTag).Count > 1 Then
                errors &= vbCrLf & "เขตข้อมูล local bibid ซ้ำ"
            Else
                If Not Regex.IsMatch(marcDict(ctrlTag)(0), "\x1F[a][^\p{C}]+") Then
                    errors &= vbCrLf & "เขตข้อมูล local bibid ไม่พบเขตข้อมูลย่อย a"
                End If
            End If
        End If

        ' These scratch values are reused for each data field in the loop; tempSbfData is rebuilt
        ' per field.
        Dim tempInd1 = ""
        Dim tempInd2 = ""
        Dim tempSbfFld = ""
        Dim tempSbfData As Dictionary(Of String, List(Of String)) = Nothing

        For Each marcRow In marcDict
            ' Tags are compared as strings, so "leader" also sorts at or above "900" ('l' follows
            ' '9'); the extra test keeps it from being skipped with the 9xx tags.
            If marcRow.Key >= "900" AndAlso marcRow.Key <> "leader" Then Continue For
            Select Case marcRow.Key
                Case "leader"
                    'กรณี Memory : Leader
                    Dim rule = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", "[\s#a]", "[\s#a]", _
                                "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[#1234578uz]", "[#aciu]", "[#abc]", "4", "5", "0", "0"}
                    ' The rule table has one pattern per leader position, but only position 7 is
                    ' tested here, against [abcdms]; a failure reports the position as two digits,
                    ' for example "07".
                    Dim leaderChars = marcDict("leader")(0).ToCharArray
                    For i = 0 To leaderChars.Length - 1
                        If i = 7 AndAlso Regex.IsMatch(leaderChars(i), rule(i)) = False Then
                            errors &= vbCrLf & getMessage("leader ตำแหน่งที่ {0} ข้อมูลไม่ถูกต้อง", i.ToString("00"))
                        End If
                    Next
                    Continue For
                Case Else
                    ' A tag absent from BibTag is reported as not allowed; a known tag with more
                    ' than one field is reported only when it is not Repeatable.
                    Dim bibRow = mngFile.Data.BibTag.FirstOrDefault(Function(en) _
                     en.Tag = marcRow.Key)
                    If bibRow Is Nothing Then
                        errors &= vbCrLf & getMessage("เขตข้อมูล {0} ไม่อนุญาตให้ใช้งาน", marcRow.Key)
                    ElseIf marcRow.Value.Count > 1 AndAlso Not bibRow.Repeatable Then
                        errors &= vbCrLf & getMessage("เขตข้อมูล {0} ไม่สามารถซ้ำได้", marcRow.Key)
                    End If
                    'กรณี Memory : Field
                    For Each marcFld In marcRow.Value
                        ' 008 must be exactly 40 characters; any other field fails if nothing is
                        ' left once punctuation, symbols and whitespace are removed.
                        If marcRow.Key = "008" AndAlso marcFld.Length <> 40 Then
                            errors &= vbCrLf & "เขตข้อมูล 008 ความยาวไม่ถูกต้อง"
                        ElseIf marcRow.Key <> "008" AndAlso Regex.Replace(marcFld, regexBlankOnly, "").Trim.Length = 0 Then
                            errors &= vbCrLf & getMessage("เขตข้อมูล {0} ไม่มีข้อมูล", marcRow.Key)
                        Else
                            Select Case marcRow.Key
                                'กรณี Memory : 008
                                Case "008"
                                    If marcFld.Length <> 40 Then
                                        errors &= vbCrLf & "เขตข้อมูล 008 ความยาวไม่ถูกต้อง"
                                        Continue For
                                    End If
                                    ' Mid is one-based, so start 8 covers zero-based positions
                                    ' 07-10; the {4} quantifier on this four-character slice
                                    ' requires each character to be a digit, -, +, |, # or u.
                                    If Regex.IsMatch(Mid(marcFld, 8, 4), "[0-9\-\+\|\#u]{4}") = False Then
                                        errors &= vbCrLf & "เขตข้อมูล 008 ตำแหน่งที่ 07-10 ข้อมูลไม่ถูกต้อง"
                                    End If
                                    ' Positions 15-17 (Mid start 16) may be three spaces; any
                                    ' other value must match a Country symbol.
                                    If Mid(marcFld, 16, 3) <> "   " AndAlso
                                        mngFile.Data.Country.Any(Function(en) en.Symbol = Mid(marcFld, 16, 3)) = False Then
                                        errors &= vbCrLf & "เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง"
                                    End If
                                    ' Positions 35-37 (Mid start 36) follow the same rule against
                                    ' the Language symbols.
                                    If Mid(marcFld, 36, 3) <> "   " AndAlso
                                        mngFile.Data.Language.Any(Function(en) en.Symbol = Mid(marcFld, 36, 3)) = False Then
                                        errors &= vbCrLf & "เขตข้อมูล 008 ตำแหน่งที่ 35-37 ข้อมูลไม่ถูกต้อง"
                                    End If
                                ' Any remaining control field (001-009 other than 008) gets no
                                ' further checks; Continue For moves on to the tag's next field.
                                Case Is <= "009"
                                    Continue For

                                Case Else
                                    ' The field needs at least two characters to supply both
                                    ' indicators; single quotes are doubled in the indicators and
                                    ' in the rest of the field before comparison.
                                    tempInd1 = marcFld.Substring(0, 1).Replace("'", "''")
                                    tempInd2 = marcFld.Substring(1, 1).Replace("'", "''")
                                    marcFld = marcFld.Substring(2).Replace("'", "''")

                                    ' A blank indicator is accepted as is; any other character
                                    ' must be listed in BibIndicator for this tag and position.
                                    If tempInd1 <> " " Then
                                        If Not mngFile.Data.BibIndicator.Any(Function(en) _
                                            en.Tag = marcRow.Key AndAlso _
                                            en.Position = "1" AndAlso _
                                            en.Symbol = tempInd1) Then
                                            errors &= vbCrLf & getMessage("เขตข้อมูล {0} Indicator ตำแหน่งที่ 1 ไม่ถูกต้อง", marcRow.Key)
                                        End If
                                    End If
                                    If tempInd2 <> " " Then
                                        If Not mngFile.Data.BibIndicator.Any(Function(en) _
                                            en.Tag = marcRow.Key AndAlso _
                                            en.Position = "2" AndAlso _
                                            en.Symbol = tempInd2) Then
                                            errors &= vbCrLf & getMessage("เขตข้อมูล {0} Indicator ตำแหน่งที่ 2 ไม่ถูกต้อง", marcRow.Key)
                                        End If
                                    End If

                                    'กรณี Memory : Subfield
                                    marcFld = marcFld.Trim(ChrW(31))
                                    ' Example: "\x1FaTitle\x1FbSub" is trimmed to "aTitle\x1FbSub"
                                    ' and splits into {a: ["Title"], b: ["Sub"]}; trimming the
                                    ' leading delimiter stops Split from producing an empty first
                                    ' piece.
                                    tempSbfData = New Dictionary(Of String, List(Of String))
                                    For Each tempData In marcFld.Split(ChrW(31))
                                        ' The first character of each piece is the subfield code,
                                        ' so each piece needs at least one character; codes are
                                        ' collected in the order they first appear.
                                        tempSbfFld = tempData.Substring(0, 1)
                                        If Not tempSbfData.ContainsKey(tempSbfFld) Then tempSbfData.Add(tempSbfFld, New List(Of String))
                                        tempSbfData(tempSbfFld).Add(tempData.Substring(1))
                                    Next
                                    ' Each code must be defined for this tag in BibSubfield, and a
                                    ' code that appears twice must be Repeatable.
                                    For Each tagRow In tempSbfData
                                        Dim sbfRow = mngFile.Data.BibSubfield.FirstOrDefault(Function(en) _
                                        en.Tag = marcRow.Key AndAlso _
                                        en.Subfield = tagRow.Key)
                                        If sbfRow Is Nothing Then
                                            errors &= vbCrLf & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่อนุญาตให้ใช้งาน", marcRow.Key, tagRow.Key)
                                        ElseIf tagRow.Value.Count > 1 AndAlso Not sbfRow.Repeatable Then
                                            errors &= vbCrLf & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่สามารถซ้ำได้", marcRow.Key, tagRow.Key)
                                        End If
                                    Next
                                    ' These tags must contain a subfield a somewhere.
                                    Select Case marcRow.Key
                                        Case "100", "110", "111", "130", "245", "250", "300", _
                                            "600", "610", "611", "630", "648", "650", "651", "655", _
                                            "700", "710", "711", "800", "810", "811", "830"
                                            If Not tempSbfData.ContainsKey("a") Then
                                                errors &= vbCrLf & getMessage("เขตข้อมูล {0} ไม่พบเขตข้อมูลย่อย a", marcRow.Key)
                                            End If
                                    End Select

                                    Select Case marcRow.Key
                                        Case "100", "110", "111", "130", "245", "600", "610", "611", "630", "648", _
                                            "650", "651", "655", "700", "710", "711", "800", "810", "811", "830"
                                            ' Keys(0) is the first code added, that is, the
                                            ' field's first subfield. Tags 250 and 300 need an a
                                            ' but are excluded from this position check.
                                            If tempSbfData.Keys(0) <> "a" Then
                                                errors &= vbCrLf & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อย a ต้องลงรายการเป็นตำแหน่งแรก", marcRow.Key)
                                            End If
                                    End Select
                            End Select
                        End If
                    Next
            End Select
        Next
        ' Trimming CR and LF removes the break before the first message, leaving messages
        ' separated by line breaks, or an empty string when none were found.
        errors = errors.Trim(vbLf, vbCr)
    End Sub

End Class
