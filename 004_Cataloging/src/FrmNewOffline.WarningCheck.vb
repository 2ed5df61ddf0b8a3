' Checks a MARC record held as text and reports problems as messages in one errors string.
' workingProcess parses the record into a dictionary of tag to occurrences and runs checkWarning
' over it. It passes any warnings to repairMarc, then re-parses the repaired text and runs
' checkMarcFormat against the control tag. An empty errors string means a stage passed. Any text
' left after a stage ends the chain with False.
Imports BelsaVik

Partial Public Class FrmNewOffline
    Inherits _inheritForm

    Private Function workingProcess(ctrlTag As String, ByRef marc As String, ByRef errors As String) As Boolean
        errors = ""
        Dim marcDict As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(marc)

        checkWarning(marcDict, errors)

        If errors <> "" Then
            ' Processing continues only when errors is empty after repairMarc; the dictionary is
            ' then rebuilt from the repaired text, so checkMarcFormat sees the repaired fields
            ' rather than the original ones.
            marc = repairMarc(marc, errors)
            If errors <> "" Then
                Return False
            End If
            marcDict = MARCConverter.MARC2Dictionary(marc)
        End If
        checkMarcFormat(ctrlTag, marcDict, errors)
        If errors <> "" Then
            Return False
        End If

        ' Reached only with errors empty, so this returns True.
        Return errors = ""
    End Function

    ''' <summary>
    ''' Collects every warning as a newline-prefixed message and never stops at the first one, so
    ''' one call reports all problems across every occurrence of every checked tag.
    ''' </summary>
    Private Sub checkWarning(marcDict As Dictionary(Of String, List(Of String)), ByRef errors As String)
        errors = ""
        ' Characters ignored when deciding whether a subfield value is empty: punctuation, symbols
        ' and whitespace.
        Dim re As String = "[\p{P}\p{S}\s]"
        Dim id1 As String = ""
        Dim id2 As String = ""
        Dim subFld As String = ""

        Dim keys As Dictionary(Of String, List(Of String)) = Nothing
        For Each kv In marcDict
            ' Keys are compared as strings, so every tag that sorts at or above "900" is skipped
            ' without any check. "leader" sorts there too and is kept by name.
            If kv.Key >= "900" AndAlso kv.Key <> "leader" Then Continue For

            For Each marc In kv.Value
                Select Case kv.Key
                    Case "leader"
                        ' One pattern per leader position 00-23, but only the positions listed in
                        ' the Select below are tested; for example, position 10 must be "2" and
                        ' positions 20-23 must read 4500.
                        Dim patterns() As String = {"[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", _
                                                    "[acdnp]", "[acdefgijkmoprt]", "[abcdms]", _
                                                    "[\s#a]", "[\s#a]", "2", "2", "[0-9]", "[0-9]", "[0-9]", "[0-9]", "[0-9]", _
                                                    "[\s#1234578uz]", "[\s#aciu]", "[\s#abc]", "4", "5", "0", "0"}
                        Dim chars() As Char = marc.ToCharArray
                        ' A leader shorter than 24 characters skips the missing positions, and a
                        ' longer one never indexes past patterns because only positions up to 23
                        ' reach the lookup.
                        For i As Integer = 0 To chars.Length - 1
                            Select Case i
                                Case 5, 6, _
                                     10, 11, _
                                     17, 18, 19, 20, 21, 22, 23
                                Case Else
                                    Continue For
                            End Select

                            If Not System.Text.RegularExpressions.Regex.IsMatch(CStr(chars(i)), patterns(i)) Then
                                errors = errors & vbNewLine & getMessage("leader ตำแหน่งที่ {0} ข้อมูลไม่ถูกต้อง", i.ToString("00"))
                            End If
                        Next

                    Case "008"
                        Dim ctr As CatData.CountryRow
                        Dim loc As String
                        Dim lang As String

                        ' Chr(31) is the subfield delimiter, and a control field carries only
                        ' fixed-position data.
                        If marc.IndexOf(Chr(31)) > -1 Then
                            errors = errors & vbNewLine & "เขตข้อมูล 008 ไม่อนุญาตให้มีเขตข้อมูลย่อย"
                        Else
                            ' Mid is 1-based, so this reads positions 00-05; Trim removes only
                            ' outer blanks, so the check fails when the value starts or ends with
                            ' a space or the field has fewer than six characters.
                            If Mid(marc, 1, 6).Trim.Length <> 6 Then
                                errors = errors & vbNewLine & "เขตข้อมูล 008 ตำแหน่งที่ 00-05 ข้อมูลไม่ถูกต้อง"
                            End If

                            ' Positions 15-17, with quotes doubled and blanks turned into #, so
                            ' "us " is looked up as "us#".
                            loc = Mid(marc, 16, 3).Replace("'", "''").Replace(" ", "#")
                            ctr = (From row In mngFile.Data.Country Where row.CntyCode = loc).FirstOrDefault
                            If Not ctr Is Nothing Then
                                If ctr.CntyCode <> loc Then
                                    errors = errors & vbNewLine & "เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง"
                                End If
                            Else
                                ' A code missing from the Country table is flagged only when it
                                ' contains tha, us# or usa in any letter case; any other unknown
                                ' code passes.
                                If System.Text.RegularExpressions.Regex.IsMatch(loc, "((tha)|(us\s)|(us#)|(usa))", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                                    errors = errors & vbNewLine & "เขตข้อมูล 008 ตำแหน่งที่ 15-17 ข้อมูลไม่ถูกต้อง"
                                End If
                            End If

                            ' Positions 35-37, prepared the same way as the country code; a code
                            ' absent from the Language table raises no warning here.
                            lang = Mid(marc, 36, 3).Replace("'", "''").Replace(" ", "#")
                            Dim lg As CatData.LanguageRow = (From row In mngFile.Data.Language Where row.LangCode = lang).FirstOrDefault
                            If Not lg Is Nothing Then
                                If lg.LangCode <> lang Then
                                    errors = errors & vbNewLine & "เขตข้อมูล 008 ตำแหน่งที่ 35-37 ข้อมูลไม่ถูกต้อง"
                                End If
                            End If

                            ' Position 39; when the field has fewer than 40 characters Mid returns
                            ' an empty string, which fails the match and is reported.
                            If Not System.Text.RegularExpressions.Regex.IsMatch(Mid(marc, 40, 1), "[#cdu\|]") Then
                                errors = errors & vbNewLine & "เขตข้อมูล 008 ตำแหน่งที่ 39 ข้อมูลไม่ถูกต้อง"
                            End If
                        End If

                    ' Only control fields other than 008 get here, because leader and 008 are
                    ' matched first; the comparison is by string, covering keys such as "001"
                    ' through "009".
                    Case Is <= "009"
                        If marc.IndexOf(Chr(31)) > -1 Then
                            errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} ไม่อนุญาตให้มีเขตข้อมูลย่อย", kv.Key)
                        End If

                    Case Else
                        ' A data field needs two indicators, a delimiter, a code and at least one
                        ' value character, so anything under five characters is reported as empty.
                        If marc.Length < 5 Then
                            errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} ไม่มีข้อมูล", kv.Key)
                        Else
                            id1 = marc.Substring(0, 1).Replace("'", "''")
                            id2 = marc.Substring(1, 1).Replace("'", "''")
                            ' Drops the two indicators; what remains should begin with the
                            ' subfield delimiter.
                            marc = marc.Substring(2).Replace("'", "''")
                            If Not marc.StartsWith(Chr(31)) Then
                                errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} ไม่ได้ขึ้นต้นด้วยเครื่องหมายข้อมูลย่อย", kv.Key)
                            End If

                            Select Case kv.Key
                                Case "020", "250", "260"
                                    If Not System.Text.RegularExpressions.Regex.IsMatch(id1, "[#23]") Then
                                        errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} ตัวบ่งชิ้ตำแหน่งที่ 1 ข้อมูลไม่ถูกต้อง", kv.Key)
                                    End If
                                    If id2 <> "#" Then
                                        errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} ตัวบ่งชิ้ตำแหน่งที่ 2 ข้อมูลไม่ถูกต้อง", kv.Key)
                                    End If
                            End Select

                            ' Outer delimiters are trimmed so the split gives no empty piece at
                            ' either end; two delimiters in a row still give an empty piece, which
                            ' becomes a blank code below.
                            marc = marc.Trim(Chr(31))
                            keys = New Dictionary(Of String, List(Of String))
                            For Each fld As String In marc.Split(Chr(31))
                                If fld.Length = 0 Then fld = " "

                                ' The first character is the subfield code and the rest is its
                                ' value; values are grouped by code, so repeated subfields are
                                ' checked together.
                                subFld = fld.Substring(0, 1)
                                If keys.ContainsKey(subFld) = False Then
                                    keys.Add(subFld, New List(Of String))
                                End If
                                keys(subFld).Add(fld.Substring(1))
                            Next

                            For Each skv In keys
                                If skv.Key = " " Then
                                    errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อยเป็นค่าว่าง", kv.Key)
                                ElseIf skv.Key = Chr(0) Then
                                    errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อยไม่ถูกต้อง", kv.Key)
                                Else
                                    For Each v As String In skv.Value
                                        ' A value such as " / ." has nothing left once punctuation
                                        ' and spaces are removed, so it is reported as a subfield
                                        ' with no data.
                                        If System.Text.RegularExpressions.Regex.Replace(v, re, "").Trim.Length = 0 Then
                                            errors = errors & vbNewLine & getMessage("เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่มีข้อมูล", kv.Key, skv.Key)
                                        End If
                                    Next
                                End If
                            Next
                        End If
                End Select
            Next
        Next
        ' Every message was prefixed with vbNewLine, so trimming CR and LF at both ends removes
        ' the leading separator, and the result is empty when no warning was found.
        errors = errors.Trim(vbLf(0), vbCr(0))
    End Sub

End Class 'FrmNewOffline
