' Checks MARC records for rule violations and adds Thai error messages to a list, classifies a
' record's leader into a material type, and parses a raw MARC holding record into rows.
' checkLinkage pairs 880 fields with the fields they link to through subfield 6, in three passes
' over lists it builds from the table. The two holding checks replace the caller's list and return
' it with duplicates removed. extractHoldMarc returns the same dsSerial table type that the
' holding checks take.
Imports System.Text.RegularExpressions
Partial Public Class libAnalyze
    ''' <summary>
    ''' Pass one splits rows that carry subfield 6 into 880 and non-880 lists. Pass two checks each
    ''' 880's subfield 6 position and format. Pass three matches each linked 880 to a partner and
    ''' removes that partner from tags, so no field can pair twice. Non-880 fields left in tags at
    ''' the end are reported.
    ''' </summary>
    Private Sub checkLinkage(marcDict As dsCatalog.MARCDataTable, ByRef errors As List(Of String))
        Dim linkage, subfieldx, tagx As String
        Dim tags880, tags As New List(Of dsCatalog.MARCRow)
        For Each row As dsCatalog.MARCRow In marcDict
            ' The lookbehind takes the text after the delimiter plus "6", up to the next control
            ' character, e.g. "\x1F6245-01/(3\x1Fa..." gives "245-01/(3".
            linkage = Regex.Match(row.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString.Trim
            If linkage = "" Then Continue For
            If row.TagID = "880" Then
                tags880.Add(row)
            Else
                tags.Add(row)
            End If
        Next
        For Each row As dsCatalog.MARCRow In tags880
            linkage = Regex.Match(row.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString.Trim
            If Not Regex.IsMatch(row.Subfield, "^\x1F[6].+") Then
                errors.Add("เขตข้อมูล " & row.TagID & " เขตข้อมูลย่อย 6 ต้องลงรายการเป็นตำแหน่งแรก")
            Else
                ' Script codes are stripped before the format test. "/(2/r" must go before "/r",
                ' or "/(2" would be left behind. For example, "245-01/(3/r" becomes "245-01/r",
                ' then "245-01".
                linkage = linkage.Replace("/(3", "")
                linkage = linkage.Replace("/(B", "")
                linkage = linkage.Replace("/$1", "")
                linkage = linkage.Replace("/(N", "")
                linkage = linkage.Replace("/(S", "")
                linkage = linkage.Replace("/(2/r", "")
                linkage = linkage.Replace("/r", "")
                If Not Regex.IsMatch(linkage, "^[0-9]{3}\-[0-9]{2}$") Then
                    errors.Add("เขตข้อมูล " & row.TagID & " เขตข้อมูลย่อย 6 รูปแบบไม่ถูกต้อง")
                End If
            End If
        Next

        For Each row As dsCatalog.MARCRow In tags880
            linkage = Regex.Match(row.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString.Trim
            ' The unstripped linkage is used, but Mid reads only the tag (chars 1-3) and
            ' occurrence (chars 5-6), e.g. "245-01/(3" gives "245" and "01".
            tagx = Mid(linkage, 1, 3)
            subfieldx = Mid(linkage, 5, 2)
            ' Occurrence "00" marks an 880 with no linked field, so no partner is sought.
            If subfieldx <> "00" Then
                Dim qTagx = From qrow In tags
                            Where qrow.TagID = tagx
                ' An empty result means no non-880 field with the named tag carries subfield 6.
                If qTagx Is Nothing OrElse qTagx.Count = 0 Then
                    errors.Add("ไม่พบข้อมูลที่สัมพันธ์กับเขตข้อมูล " & row.TagID & " " & libConfig.SubfieldCode & "6" & linkage)
                Else
                    Dim found As Boolean = False
                    For Each qrow As dsCatalog.MARCRow In qTagx
                        Dim qlinkage As String = Regex.Match(qrow.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString.Trim
                        Dim qtag As String = Mid(qlinkage, 1, 3)
                        Dim qsubfield As String = Mid(qlinkage, 5, 2)
                        ' A partner must point back to this 880 tag with the same occurrence and
                        ' both indicators.
                        If row.TagID = qtag AndAlso qsubfield = subfieldx AndAlso row.Indicator1 = qrow.Indicator1 AndAlso row.Indicator2 = qrow.Indicator2 Then
                            found = True
                            ' Exit For right after Remove stops the deferred query over tags
                            ' before the changed list is enumerated again.
                            tags.Remove(qrow)
                            Exit For
                        End If
                    Next
                    If Not found Then
                        errors.Add("ไม่พบข้อมูลที่สัมพันธ์กับเขตข้อมูล " & row.TagID & " " & libConfig.SubfieldCode & "6" & linkage)
                    End If
                End If
            End If
        Next

        ' Whatever remains had subfield 6 but no matching 880.
        If tags.Count > 0 Then
            For Each row As dsCatalog.MARCRow In tags
                linkage = Regex.Match(row.Subfield, "(?<=\x1F[6])[^\p{C}]+").ToString.Trim
                errors.Add("ไม่พบข้อมูลที่สัมพันธ์กับเขตข้อมูล " & row.TagID & " " & libConfig.SubfieldCode & "6" & linkage)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Requires an 852 field only when UCProject is set.
    ''' </summary>
    Private Sub checkWarningH(marcDict As dsSerial.MARCDataTable, ByRef errors As List(Of String))
        errors = New List(Of String)
        If libConfig.UCProject Then
            If Not marcDict.Any(Function(o) o.TagID = "852") Then
                errors.Add("ไม่พบเขตข้อมูล 852")
            End If
        End If
        errors = errors.Distinct.ToList
    End Sub
    ''' <summary>
    ''' Each configured tag is checked only when its setting is non-empty. Under UCProject, when
    ''' HoldingFlag is false, at least one of HoldingDataTags must appear.
    ''' </summary>
    Private Sub checkCriticalH(marcDict As dsSerial.MARCDataTable, ByRef errors As List(Of String))
        errors = New List(Of String)
        Dim punctuation As String = "[\p{P}\p{S}\s]"
        If libConfig.BibTagInHolding <> "" AndAlso Not marcDict.Any(Function(o) o.TagID = libConfig.BibTagInHolding) Then
            errors.Add("ไม่พบเขตข้อมูล " & libConfig.BibTagInHolding)
        End If

        If libConfig.LocalHoldTag <> "" AndAlso Not marcDict.Any(Function(o) o.TagID = libConfig.LocalHoldTag) Then
            errors.Add("ไม่พบเขตข้อมูล " & libConfig.LocalHoldTag)
        End If

        If libConfig.UCProject AndAlso (Not libConfig.HoldingFlag AndAlso Not marcDict.Any(Function(o) libConfig.HoldingDataTags.Contains(o.TagID))) Then
            errors.Add("ไม่พบเขตข้อมูล " & String.Join(" หรือ ", libConfig.HoldingDataTags))
        End If

        errors = errors.Distinct.ToList
    End Sub
    Public Function getMaterialType(ldr As String) As MaterialType
        Dim res As MaterialType = MaterialType.Unknown
        ' Mid is 1-based, so this reads leader position 06 (type of record) and position 07
        ' (bibliographic level). For example, "a"+"m" gives Book and "a"+"s" gives Serial, while
        ' "t"+"s" falls through to Unknown.
        Dim key As String = Mid(ldr, 7, 1)
        Dim sk As String = Mid(ldr, 8, 1)

        If key = "c" Or key = "d" Or key = "i" Or key = "j" Then
            res = MaterialType.Music
        ElseIf key = "e" Or key = "f" Then
            res = MaterialType.Map
        ElseIf key = "g" Or key = "k" Or key = "o" Or key = "r" Then
            res = MaterialType.Visual
        ElseIf key = "m" Then
            res = MaterialType.ComputerFile
        ElseIf key = "p" Then
            res = MaterialType.Mixed
        ElseIf (key = "a" Or key = "t") And (sk = "a" Or sk = "c" Or sk = "d" Or sk = "m") Then
            res = MaterialType.Book
        ElseIf key = "a" And (sk = "b" Or sk = "i" Or sk = "s") Then
            res = MaterialType.Serial
        End If
        Return res
    End Function
    ''' <summary>
    ''' The leader is the first 24 characters. The directory runs up to the first field terminator
    ''' (Chr 30) and is cut into 12-character entries. Fields are paired with entries by order only,
    ''' not by the stored lengths or offsets.
    ''' </summary>
    Public Function extractHoldMarc(marc As String, ByRef err As List(Of String)) As dsSerial.MARCDataTable
        Dim matchs As MatchCollection = Nothing
        Dim node As String() = {}
        Dim tag As String = ""
        err = New List(Of String)
        Dim MarcDataTable As New dsSerial.MARCDataTable
        Try
            Dim ldr As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)
            Dim dir As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            matchs = Regex.Matches(dir, ".{12}")
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1)
            marc = marc.Replace(Chr(29), "")
            ' Dropping the final terminator keeps Split from yielding an empty last field.
            marc = Regex.Replace(marc, "\x1E$", "")
            node = marc.Split(Chr(30))
            Dim cnt As Integer = matchs.Count
            ' The loop covers the larger count. Data without a directory entry is tagged "999",
            ' and directory entries without data get empty rows.
            If cnt < node.Length Then cnt = node.Length
            MarcDataTable.AddMARCRow("ldr", "", "", ldr, 0)
            For i As Integer = 0 To cnt - 1
                'Populate Tag
                If i < matchs.Count Then
                    tag = Mid(matchs(i).Value, 1, 3)
                Else
                    tag = "999"
                End If
                If i < node.Length Then
                    ' This is a string comparison of three-digit tags. Control fields keep their
                    ' whole data, while other fields split off two indicator characters.
                    If tag <= "009" Then
                        MarcDataTable.AddMARCRow(tag, "", "", node(i), 0)
                    Else
                        MarcDataTable.AddMARCRow(tag, Mid(node(i), 1, 1), Mid(node(i), 2, 1), Mid(node(i), 3), 0)
                    End If
                Else 'ถ้าเขตข้อมูลมี 2 ตัว แต่ directory มี 3 ตัวเขต
                    If tag <= "009" Then
                        MarcDataTable.AddMARCRow(tag, "", "", "", 0)
                    Else
                        MarcDataTable.AddMARCRow(tag, " ", " ", "", 0)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Input shorter than 24 characters, or with no terminator, throws here. The rows added
            ' so far are still returned.
            If Not err.Contains(ex.Message) Then err.Add(ex.Message)
        End Try
        Return MarcDataTable
    End Function
End Class
