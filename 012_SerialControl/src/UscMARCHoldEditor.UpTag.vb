' Regenerates the 863, 864 or 865 enumeration and chronology fields for one 853, 854 or 855
' pattern line of the holdings worksheet, using check-in records from the database. UpTag reads
' the pattern row from dgvHoldsWorkSheet and rebuilds the tmpWorkSheet table from the grid,
' leaving out the old target-tag rows linked to that pattern. It then queries lib_srlcheckin
' joined with lib_srlstatus and writes each new field through InsData after DelData. The leader's
' encoding level and the pattern's first indicator choose one of six branches: one field per
' issue, or runs of consecutive issues merged through Combind. Each new $8 is the pattern's link
' value, a period, and a sequence number that starts at 1.
Imports BelsaVik.Database
Imports BelsaVik.Common
Imports BelsaVik.MsgBox

Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl
    Implements BelsaVik.itfMarcHoldEditor

#Region "UpTag"
    ''' <summary>
    ''' lineNo is matched against the grid's Line cell to find the pattern row. holdID filters the
    ''' SQL and is passed to every InsData call. Results go only through InsData and the
    ''' tmpWorkSheet table.
    ''' </summary>
    Sub UpTag(ByVal holdID As String, ByVal lineNo As Integer)

        ' no and No1 are the first and last row indexes of the run being collected in the
        ' compressed branches, and -1 means not yet set. Both stay in use across loop iterations
        ' and are reset only when a run is written.
        Dim no As Integer = -1
        Dim No1 As Integer = -1
        Dim Num As Integer

        Dim tag1 As String
        Dim tag2 As String
        Dim itag1 As String
        Dim GanLun As String
        ' BufT2 holds the comparison key of the last written field or open run. It starts empty,
        ' and no key equals that because every key contains at least one subfield code, so the
        ' first row always counts as new.
        Dim BufT2 As String = ""
        ' Nianx keeps its value across rows. A row with an empty itemid reuses the value fetched
        ' for an earlier row, and before any fetch it is "//".
        Dim Nianx As String = "//"          '865$a中的4位数字年份

        Dim dtCK As New DataTable

        Dim strT8 As String
        Dim strA As String
        Dim strA1 As String
        Dim strA2 As String
        Dim strA3 As String
        Dim StrI As String
        Dim strI1 As String
        Dim strI2 As String
        Dim strI3 As String
        Dim strP As String
        Dim strL As String
        Dim strZ As String
        Dim strZ1 As String
        Dim sZ As String

        Dim BufNo As String = ""
        Dim T1 As String = ""
        Dim T2 As String
        Dim Tf As String = ""
        Dim TagBLine As String = ""
        Dim sErr As String = ""
        Dim ordNo1 As Integer
        Dim ordNo2 As Integer

        Dim CurTag As String = ""
        ' Every grid row is scanned, so if several rows share the Line value the last one wins. If
        ' none matches, CurTag, BufNo and Tf keep their initial values.
        For Each dr As DataGridViewRow In dgvHoldsWorkSheet.Rows
            If CType(dr.Cells("Line").Value, String) = lineNo.ToString Then
                CurTag = CType(dr.Cells("tagid").Value, String)   '找出当前的时间字段
                T1 = CType(dr.Cells("Data").Value, String)
                ' BufNo is the pattern row's subfield 8 value from Fc.SplitSubF, trimmed. It
                ' becomes the part before the period in every generated $8 and is the value old
                ' target rows are matched on.
                BufNo = Trim(Fc.SplitSubF(T1, "8", 2))            '母纪录中的年份
                Tf = CType(dr.Cells("I1").Value, String)
            End If
        Next

        ' The leader character at index 17 (encoding level in MARC holdings) selects the field
        ' layout. Level 3 writes only $a, $i and $z. Level 5 writes $a-$f and $i-$l plus $p. Level
        ' 4 or any other value writes $a-$f and $i-$l without $p.
        itag1 = txtLeader.Text
        Select Case (itag1.Substring(17, 1))
            Case "3"
                tag1 = "3"
            Case "4"
                tag1 = "4"
            Case "5"
                tag1 = "5"
            Case Else
                tag1 = " "
        End Select

        ' The pattern row's first indicator decides compression. 0 maps to "1", meaning one field
        ' per issue; 1 or 2 map to "0", meaning consecutive issues are merged. Any other value
        ' maps to a blank, which every branch below treats like "1".
        Select Case Tf
            Case "0"
                tag2 = "1"
            Case "1", "2"
                tag2 = "0"
            Case Else
                tag2 = " "
        End Select

        ' Each pattern tag is paired with its enumeration tag. For any other CurTag, TagBLine
        ' stays empty and no grid row is treated as a target row below.
        Select Case CurTag
            Case "853"
                TagBLine = "863"
            Case "854"
                TagBLine = "864"
            Case "855"
                TagBLine = "865"
        End Select

        Dim SubT As String = ""

        ' tmpWorkSheet is emptied and refilled in grid order. Target-tag rows linked to this
        ' pattern are left out; target-tag rows linked to other patterns, and all other rows, are
        ' copied unchanged.
        DS.Tables("tmpWorkSheet").Rows.Clear()
        For Each dr As DataGridViewRow In dgvHoldsWorkSheet.Rows
            If CType(dr.Cells(0).Value, String) = TagBLine Then '需要处理的字段
                ' Spaces are removed before the split at the period, so a $8 of "1 . 3" becomes
                ' "1.3" with link "1", which is then compared with BufNo. Each target-tag row's $8
                ' must contain a period, or Substring with an index of -1 throws.
                SubT = Fc.SplitSubF(CType(dr.Cells(3).Value, String), "8", 2).Replace(" ", "")
                If SubT.Substring(0, SubT.IndexOf(".")) <> BufNo Then '相同的年份不会写入，只处理同一年之外的

                    DS.Tables("tmpWorkSheet").Rows.Add(CType(dr.Cells(0).Value, String), CType(dr.Cells(1).Value, String), CType(dr.Cells(2).Value, String), CType(dr.Cells(3).Value, String), CType(dr.Cells(4).Value, Integer))  '需要保留之行
                End If

            Else
                ' The LDR row gets 0 in the fifth column instead of a value converted from its
                ' cell, unlike every other copied row.
                If CType(dr.Cells("tagid").Value, String) = "LDR" Then
                    DS.Tables("tmpWorkSheet").Rows.Add(CType(dr.Cells(0).Value, String), CType(dr.Cells(1).Value, String), CType(dr.Cells(2).Value, String), CType(dr.Cells(3).Value, String), 0)

                Else
                    DS.Tables("tmpWorkSheet").Rows.Add(CType(dr.Cells(0).Value, String), CType(dr.Cells(1).Value, String), CType(dr.Cells(2).Value, String), CType(dr.Cells(3).Value, String), CType(dr.Cells(4).Value, Integer))
                End If

            End If
        Next


        ' Check-in rows are limited to this holding and pattern line and to checkstatus 29, 46 or
        ' 47, with issue types that depend on the pattern tag. The order by orderno and then
        ' checkinid matters because the run detection below compares each row's orderno with the
        ' previous row's.
        Select Case CurTag  '提取本次需要处理的行
            Case "855"
                strSQL = "select * "
                strSQL &= "from lib_srlcheckin, lib_srlstatus "
                ' Single quotes in holdID are doubled so the value stays inside the SQL string
                ' literal. lineNo is an Integer and is concatenated directly.
                strSQL &= "where holdingid='" & Replace(holdID, "'", "''") & "' "
                strSQL &= "and issuetype in (54) and checkstatus in (29,46,47) "
                strSQL &= "and tagline=" & lineNo & " and checkstatus=srlstsid "
                strSQL &= "order by orderno, checkinid"

            Case "854"
                strSQL = "select * "
                strSQL &= "from lib_srlcheckin, lib_srlstatus "
                strSQL &= "where holdingid='" & Replace(holdID, "'", "''") & "' "
                strSQL &= "and issuetype in (53) and checkstatus in (29,46,47) "
                strSQL &= "and tagline=" & lineNo & " and checkstatus=srlstsid "
                strSQL &= "order by orderno, checkinid"

            Case "853"
                strSQL = "select * "
                strSQL &= "from lib_srlcheckin, lib_srlstatus "
                strSQL &= "where holdingid='" & Replace(holdID, "'", "''") & "' "
                strSQL &= "and issuetype in (26,50,52,55) and checkstatus in (29,46,47) "
                strSQL &= "and tagline=" & lineNo & " and checkstatus=srlstsid "
                strSQL &= "order by orderno, checkinid"

        End Select

        Dim db As New DbExecute
        dtCK = db.GetRows(strSQL)
        ' A Nothing result with a non-empty error shows a warning coded from "05", formID, 25 and
        ' "2", then leaves the method. By that point tmpWorkSheet has already been rebuilt without
        ' the old target rows.
        If dtCK Is Nothing Then
            sErr = db.GetError
            If sErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                    "05", formID, 25, "2") & vbCrLf & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' In the compressed branches a run is written only when a later row ends it, so a blank
        ' row is appended as a final sentinel. Its empty $a and $z key differs from the last real
        ' run unless that run also has empty $a and $z, and so it flushes that run. String columns
        ' get "" and other columns 0, so its orderno is 0. Level 3 is excluded because both of its
        ' branches write row by row.
        If tag1 <> "3" And tag2 = "0" Then   '添加空行
            Dim row As DataRow = dtCK.NewRow
            Dim x As Integer
            For x = 0 To dtCK.Columns.Count - 1
                row(x) = IIf(dtCK.Columns(x).DataType Is GetType(System.String), "", 0)
            Next
            dtCK.Rows.Add(row)
        End If

        ' Num is the sequence part after the period in each $8. It advances only when a field is
        ' written, so the written fields are numbered 1, 2, 3 with no gaps even when rows are
        ' skipped.
        Num = 1
        ' Both tag2 branches at level 3 run the same loop. Each row gives $a, $i and $z, plus a
        ' second $z with the status description when checkstatus is neither 29 nor 46, which in
        ' this query means 47.
        If tag1 = "3" Then
            If tag2 = "1" Or tag2 = " " Then
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        strA = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If
                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA & sZ & strZ
                    ' The key is the text from the second subfield code on, which is everything
                    ' after "$8 BufNo.Num", so Num never affects the comparison. A row identical
                    ' to the last written one is skipped. For example, enumlev1 values 1, 1, 2
                    ' with equal other data give two fields: .1 with $a1 and .2 with $a2.
                    If BufT2 <> strT8.Substring(strT8.IndexOf(SubfieldCode, 2)) Then
                        InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                        Num = Num + 1
                        BufT2 = strT8.Substring(strT8.IndexOf(SubfieldCode, 2))
                    End If
                Next
            Else
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        strA = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If
                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA & sZ & strZ
                    If BufT2 <> strT8.Substring(strT8.IndexOf(SubfieldCode, 2)) Then
                        InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                        Num = Num + 1
                        BufT2 = strT8.Substring(strT8.IndexOf(SubfieldCode, 2))
                    End If
                Next
            End If
        ElseIf tag1 = "5" Then
            If tag2 = "1" Or tag2 = " " Then
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        If .Item("itemid").ToString <> "" Then
                            Nianx = Fc.SearchBarcode(.Item("itemid").ToString) '取865$a中的4位数字年份
                        End If
                        strA1 = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        strA2 = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                        strA3 = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                        strI1 = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                        strI2 = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                        strI3 = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        StrI = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                        strP = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                        strL = " " & SubfieldCode & "l" & .Item("chrolev4").ToString

                        strA = " " & SubfieldCode & "p" & Nianx            '$p

                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If

                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA1 & strA2 & strA3 & strI1 & strI2 & strI3 & sZ & StrI & strP & strL & strA & strZ

                    InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                    Num = Num + 1

                Next
            Else
                ' Compressed level 5 groups rows into runs that share the same $a and $z text and
                ' have consecutive orderno values. A run is written when a later row breaks it: as
                ' one full field for a single row, or as a Combind range over rows no to No1.
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        If .Item("itemid").ToString <> "" Then
                            Nianx = Fc.SearchBarcode(.Item("itemid").ToString) '取865$a中的4位数字年份
                        End If
                        strA1 = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        strA2 = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                        strA3 = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                        strI1 = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                        strI2 = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                        strI3 = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        StrI = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                        strP = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                        strL = " " & SubfieldCode & "l" & .Item("chrolev4").ToString

                        strA = " " & SubfieldCode & "p" & Nianx            '$p

                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If

                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA1 & strA2 & strA3 & strI1 & strI2 & strI3 & sZ & StrI & strP & strL & strA & strZ
                    ' ordNo1 is the previous row's orderno, or 0 for the first row. An orderno of
                    ' 0 never breaks a run, because the gap test requires ordNo1 <> 0.
                    If iRow <> 0 Then
                        ordNo1 = CInt(dtCK.Rows(iRow - 1).Item("orderno"))
                    Else
                        ordNo1 = 0
                    End If
                    ordNo2 = CInt(dtCK.Rows(iRow).Item("orderno"))

                    ' A new $a and $z key closes the open run at the previous row, or opens a run
                    ' at this row if none is open. For example, three rows with equal keys and
                    ' orderno 1, 2, 3 stay in one open run. The sentinel row then sets No1 = 2,
                    ' and one range field covering rows 0 to 2 is written.
                    If BufT2 <> strA1 & strZ Then
                        If no = -1 Then
                            no = iRow
                        Else
                            No1 = iRow - 1
                        End If
                        BufT2 = strA1 & strZ
                    Else
                        ' Same key but a gap in orderno also closes the run. For example, orderno
                        ' 1 then 3 with equal keys sets No1 = 0, which equals no, so row 0 alone
                        ' is written and row 1 starts the next run.
                        If ordNo1 <> 0 And ordNo1 + 1 <> ordNo2 Then
                            If no = -1 Then
                                no = iRow
                            Else
                                No1 = iRow - 1
                            End If
                        End If
                    End If


                    If no <> -1 And No1 <> -1 Then
                        If No1 = dtCK.Rows.Count - 1 Then
                            No1 = No1 - 1
                        End If
                        ' A run of more than one row takes its $z note and status from its first
                        ' row only, and a literal "$p //" comes before them.
                        If No1 <> no Then    '此处做处理
                            With dtCK.Rows(no)
                                T2 = " " & SubfieldCode & "p//"
                                T2 = T2 & " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                                If .Item("checkstatus").ToString <> "29" And .Item("checkstatus").ToString <> "46" Then  '不是正常和推迟时，添加状态
                                    T2 = T2 & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                                End If
                            End With
                            strT8 = SubfieldCode & "8" & BufNo & "." & Num
                            ' Combind receives the $8 prefix, the query table and the run's first
                            ' and last row indexes, and T2 is appended to its result.
                            strT8 = Combind(strT8, dtCK, no, No1) & T2
                            InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                            Num = Num + 1
                        Else
                            ' A one-row run is written in full from row no. Its $p comes from
                            ' Fc.SearchBarcode for that row's itemid, or from the last fetched
                            ' value if its itemid is empty.
                            strT8 = SubfieldCode & "8" & BufNo & "." & Num
                            With dtCK.Rows(no)
                                GanLun = .Item("checkstatus").ToString
                                If .Item("itemid").ToString <> "" Then
                                    Nianx = Fc.SearchBarcode(.Item("itemid").ToString) '取865$a中的4位数字年份
                                End If

                                strT8 = strT8 & " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                                strT8 = strT8 & " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                strT8 = strT8 & " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                strT8 = strT8 & " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                strT8 = strT8 & " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                strT8 = strT8 & " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                strT8 = strT8 & " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                                strT8 = strT8 & " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                strT8 = strT8 & " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                strT8 = strT8 & " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                strT8 = strT8 & " " & SubfieldCode & "p" & Nianx     '$p

                                strT8 = strT8 & " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                                '刊期状态
                                If GanLun <> "29" And GanLun <> "46" Then
                                    strT8 = strT8 & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                                End If
                            End With
                            InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                            Num = Num + 1
                        End If
                        ' The row that closed the run becomes the start of the next one, and No1 =
                        ' -1 marks that run as still open. This is why the sentinel's own run is
                        ' never written.
                        no = iRow
                        No1 = -1
                    End If
                Next
            End If
        Else
            ' Level 4 or any other level: the same subfields as level 5 but with no $p. The
            ' uncompressed loop writes every row with no duplicate check.
            If tag2 = "1" Or tag2 = " " Then
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        strA1 = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        strA2 = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                        strA3 = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                        strI1 = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                        strI2 = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                        strI3 = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        StrI = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                        strP = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                        strL = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If
                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA1 & strA2 & strA3 & strI1 & strI2 & strI3 & sZ & StrI & strP & strL & strZ
                    InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                    Num = Num + 1

                Next
            Else
                ' Compressed level 4 repeats the level-5 run logic. Multi-row runs append only the
                ' $z note and status after the Combind output, with no $p.
                For iRow As Integer = 0 To dtCK.Rows.Count - 1
                    With dtCK.Rows(iRow)
                        GanLun = .Item("checkstatus").ToString
                        strA1 = " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                        strA2 = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                        strA3 = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                        strI1 = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                        strI2 = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                        strI3 = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                        sZ = " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                        StrI = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                        strP = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                        strL = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                        strZ = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                        strZ1 = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                    End With
                    If GanLun <> "29" And GanLun <> "46" Then  '添加状态
                        strZ = strZ & strZ1
                    End If

                    strT8 = SubfieldCode & "8" & BufNo & "." & Num & strA1 & strA2 & strA3 & strI1 & strI2 & strI3 & sZ & StrI & strP & strL & strZ
                    '作为基本的4级水平

                    If iRow <> 0 Then
                        ordNo1 = CInt(dtCK.Rows(iRow - 1).Item("orderno"))
                    Else
                        ordNo1 = 0
                    End If
                    ordNo2 = CInt(dtCK.Rows(iRow).Item("orderno"))

                    If BufT2 <> strA1 & strZ Then
                        If no = -1 Then
                            no = iRow
                        Else
                            No1 = iRow - 1
                        End If
                        BufT2 = strA1 & strZ
                    Else
                        If ordNo1 <> 0 And ordNo1 + 1 <> ordNo2 Then
                            If no = -1 Then
                                no = iRow
                            Else
                                No1 = iRow - 1
                            End If
                        End If
                    End If
                    ' The run is flushed and restarted exactly as in the level-5 compressed loop.
                    If no <> -1 And No1 <> -1 Then
                        If No1 = dtCK.Rows.Count - 1 Then
                            No1 = No1 - 1
                        End If
                        If No1 <> no Then    '此处做处理
                            With dtCK.Rows(no)
                                T2 = " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                                If .Item("checkstatus").ToString <> "29" And .Item("checkstatus").ToString <> "46" Then  '不是正常和推迟时，添加状态
                                    T2 = T2 & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                                End If
                            End With
                            strT8 = SubfieldCode & "8" & BufNo & "." & Num
                            strT8 = Combind(strT8, dtCK, no, No1) & T2
                            InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                            Num = Num + 1
                        Else
                            strT8 = SubfieldCode & "8" & BufNo & "." & Num
                            With dtCK.Rows(no)
                                GanLun = .Item("checkstatus").ToString
                                strT8 = strT8 & " " & SubfieldCode & "a" & .Item("enumlev1").ToString      '期号
                                strT8 = strT8 & " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                strT8 = strT8 & " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                strT8 = strT8 & " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                strT8 = strT8 & " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                strT8 = strT8 & " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                strT8 = strT8 & " " & SubfieldCode & "i" & .Item("chrolev1").ToString      '时间
                                strT8 = strT8 & " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                strT8 = strT8 & " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                strT8 = strT8 & " " & SubfieldCode & "l" & .Item("chrolev4").ToString

                                strT8 = strT8 & " " & SubfieldCode & "z" & .Item("note").ToString      '出版周期
                                '刊期状态
                                If GanLun <> "29" And GanLun <> "46" Then
                                    strT8 = strT8 & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString   '刊期状态
                                End If
                            End With
                            InsData(holdID, TagBLine, tag1, tag2, DelData(strT8))             '写入刊期
                            Num = Num + 1
                        End If
                        no = iRow
                        No1 = -1
                    End If
                Next

            End If

        End If

        ' The local query table's rows, including any sentinel row, are cleared once all fields
        ' have been written.
        dtCK.Rows.Clear()

    End Sub
#End Region

End Class
