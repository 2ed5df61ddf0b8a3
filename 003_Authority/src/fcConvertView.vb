' Turns authority field values, held as strings of subfields that each start with SubfieldCode and
' a one-letter code, into display headings, see and see-also rows, index strings and indicator
' values. It also checks and tidies field text typed by users. ConvertToAuthHeading is the main
' heading builder; ConvertToSeeAlsoHeading calls it and cuts off the relationship prefix it adds
' for some tags, and Verify_Format passes its rebuilt text to Check_Format. Every parser splits on
' SubfieldCode and skips element 0, the text before the first code. Format_Error_Check and
' ConverttoViewIndex query tables through DbExecute, and both overwrite the shared strSQL and dt
' fields.
Imports BelsaVik.Database
Imports BelsaVik.Library
''' <summary>
''' Keeps no state between calls apart from scratch fields. Each method works from its arguments
''' plus SubfieldCode, which is copied from LibConfig when the instance is constructed, so an
''' existing instance does not see a later change to LibConfig.SubfieldCode.
''' </summary>
Public Class fcConvertView
    ''' <summary>
    ''' Scratch SQL text, rebuilt from the start before each query in Format_Error_Check and
    ''' ConverttoViewIndex.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Holds the result of the latest DbExecute.GetRows call. It is overwritten by every query,
    ''' including one query for each v, x, y or z subfield in ConverttoViewIndex.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Separator that opens each subfield. All splitting and rebuilding in this class uses it, and
    ''' the typed characters $, |, \ and ^ are converted into it.
    ''' </summary>
    Private SubfieldCode As String = LibConfig.SubfieldCode
    ''' <summary>
    ''' Error table returned by Format_Error_Check. Each call assigns a new table, so a caller keeps
    ''' the table it already received while the field moves on to the new one.
    ''' </summary>
    Private Dt_Clean As DataTable
#Region "function ที่ใช้"

    '*** function แปลงข้อมูล view catalog เพื่อแสดงเป็น ตัวเขียน
    Public Function ConvertToAuthHeading(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String) As String
        ' Builds a display heading by walking the subfields in order. The punctuation added after
        ' each subfield's text depends on three things: the letter of the following subfield
        ' (Symbol_st), the tag group, and whether the text already ends in a comma, period,
        ' semicolon or colon. Subfields with letter w are never printed. For tags 500, 510, 511
        ' and 530, and for tags 548, 550, 551 and 555 under type 2, a w subfield whose second
        ' character is g or h changes the prefix from RT to BT or NT; a later w overwrites an
        ' earlier one. Any type and tag pair without a case returns an empty string.
        Dim heading As String = ""
        Dim CatalogArr As String()
        CatalogArr = {}
        Dim symbol As String = ""
        ' Empty input skips all work and returns an empty heading. Nothing also compares equal to
        ' the empty string in Visual Basic, so it returns an empty heading too.
        If view_catalog <> "" Then
            ' Element 0 holds whatever comes before the first SubfieldCode. Every loop below
            ' starts at 1 and so ignores it.
            CatalogArr = view_catalog.Split(SubfieldCode)
            ' Types 1 and 3 share one rule set. Type 2 repeats those groups, adds a space, two
            ' hyphens and a space before v, x, y and z subfields, and adds the 148 to 155 tag
            ' family. Type 4 keeps only v, x, y and z subfields.
            Select Case auth_type
                Case "1", "3"
                    Dim Symbol_st As String = ""
                    Select Case auth_tag
                        ' Worked example for tag 100 with subfields aSmith, John and d1900-. The
                        ' first subfield has Symbol_st d and text ending in n, so a comma and
                        ' space follow it. The last subfield has an empty Symbol_st and is
                        ' appended bare. The result is Smith, John, 1900-.
                        Case "100", "500", "400"
                            Dim see_symbol As String = "RT"
                            ' Each pass reads the current subfield's letter from its first
                            ' character and also looks at the first character of the next element.
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                ' Only elements before the last one have a successor. For the last
                                ' element Symbol_st stays empty, which later picks the branch that
                                ' adds no separator.
                                If i < CatalogArr.Length - 1 Then
                                    ' Reading the next subfield's letter is what lets the
                                    ' separator after this subfield depend on what follows. A
                                    ' zero-length next element, from two separators in a row,
                                    ' makes Substring raise.
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If

                                ' The letter is read before character code 30 is removed.
                                ' Tmp_content is then built from the cleaned segment without its
                                ' letter.
                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                ' VB Trim removes only leading and trailing spaces; other
                                ' whitespace stays in the printed text.
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                ' Needs at least one non-space character after the letter. An
                                ' empty Tmp_content gives a start index of -1, and Substring
                                ' raises ArgumentOutOfRangeException.
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                ' have_check marks text that already ends in closing punctuation.
                                ' In that case the next separator drops its own comma or period
                                ' and uses a plain space.
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If
                                ' A w subfield contributes no text. It only carries the
                                ' relationship code that is read in the Else branch.
                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        ' Only a space is placed before a b subfield in this
                                        ' group, even when the text has no punctuation.
                                        Case "b"
                                            heading &= Tmp_content & " "
                                        ' A following c, d, e, m, n or o subfield gets a comma and
                                        ' space, unless the text already ends in punctuation.
                                        Case "c", "d", "e", "m", "n", "o"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        ' A single space is placed before a q subfield in both
                                        ' branches.
                                        Case "q"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & " "
                                            End If
                                        ' Any other following letter gets a period and space. The
                                        ' final subfield, where Symbol_st is empty, gets nothing,
                                        ' so no trailing separator is left behind.
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    ' In this group only tag 500 reads w. For tags 100 and 400 a w
                                    ' subfield is simply dropped.
                                    If auth_tag = "500" Then
                                        ' The w segment must have a second character, or
                                        ' Substring(1, 1) raises. g gives BT, h gives NT, and any
                                        ' other character keeps the default RT.
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            ' Tags 100 and 400 return just the trimmed text. Tag 500 adds the
                            ' symbol and five spaces in front, and ConvertToSeeAlsoHeading relies
                            ' on that layout when it cuts the first four characters off again.
                            Select Case auth_tag
                                Case "100", "400"
                                    heading = Trim(heading)
                                Case "500"
                                    ' Example: a w subfield with second character h and the text
                                    ' Smith, John give NT, five spaces, then Smith, John.
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' The 110 group differs from the 100 group in three ways: a following b
                        ' gets a period unless punctuation is already there, only c and d take a
                        ' comma, and the w code is read for tag 510.
                        Case "110", "410", "510"
                            Dim see_symbol As String = "RT"
                            ' The walk is the same as in the 100 group. Symbol_st, have_check and
                            ' the w branch work the same way; only the separator table changes.
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If

                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If
                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "b"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                        Case "c", "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    ' In this group only tag 510 reads the w relationship code;
                                    ' for 110 and 410 the w subfield is dropped.
                                    If auth_tag = "510" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            ' Tags 110 and 410 return plain text. Tag 510 gets the symbol and five
                            ' spaces in front.
                            Select Case auth_tag
                                Case "110", "410"
                                    heading = Trim(heading)
                                Case "510"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' Rules for the 111 group: b gets a period, c gets a comma, d gets a comma
                        ' except after an a subfield, and n gets only a space. Any other non-final
                        ' successor gets a comma instead of the period the other groups use.
                        Case "111", "411", "511"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If

                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If
                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "b"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                        Case "c"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                ' An a subfield directly followed by d is joined
                                                ' with a space only. For example, aConference
                                                ' followed by d1990 gives Conference 1990, while any
                                                ' other letter before d gets a comma.
                                                If symbol = "a" Then
                                                    heading &= Tmp_content & " "
                                                Else
                                                    heading &= Tmp_content & ", "
                                                End If
                                            End If
                                        Case "n"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & " "
                                            End If
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                    End Select
                                Else
                                    ' In this group only tag 511 reads the w code.
                                    If auth_tag = "511" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            ' Tags 111 and 411 return plain text. Tag 511 gets the symbol and five
                            ' spaces in front.
                            Select Case auth_tag
                                Case "111", "411"
                                    heading = Trim(heading)
                                Case "511"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select


                        ' The 130 group treats only a following d specially, with a comma. Every
                        ' other non-final successor gets a period.
                        Case "130", "430", "530"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If

                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If
                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    ' In this group only tag 530 reads the w code.
                                    If auth_tag = "530" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            ' Tags 130 and 430 return plain text. Tag 530 gets the symbol and five
                            ' spaces in front.
                            Select Case auth_tag
                                Case "130", "430"
                                    heading = Trim(heading)
                                Case "530"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select
                    End Select

                ' Type 2 repeats the type 1 groups with two additions. A subfield followed by v,
                ' x, y or z is joined by a space, two hyphens and a space. Nothing is appended for
                ' a subfield whose successor is w.
                Case "2"
                    Dim Symbol_st As String = ""
                    Select Case auth_tag
                        Case "100", "500", "400"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If
                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If

                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "b"
                                            heading &= Tmp_content & " "
                                        Case "c", "d", "e", "m", "n", "o"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case "q"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & " "
                                            End If
                                        ' Example: aWorld War followed by xHistory gives World War
                                        ' -- History. This joiner is used whatever have_check
                                        ' says, so text ending in a period keeps that period
                                        ' before the hyphens.
                                        Case "v", "x", "y", "z"
                                            heading &= Tmp_content & " -- "
                                        Case "w"
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    If auth_tag = "500" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            Select Case auth_tag
                                Case "100", "400"
                                    heading = Trim(heading)
                                Case "500"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' Same rules as the type 1 110 group, plus the hyphen joiner and the empty
                        ' case for a w successor.
                        Case "110", "410", "510"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If
                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If

                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "b"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                        Case "c", "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case "w"

                                        Case "v", "x", "y", "z"
                                            heading &= Tmp_content & " -- "
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    If auth_tag = "510" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            Select Case auth_tag
                                Case "110", "410"
                                    heading = Trim(heading)
                                Case "510"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' Same rules as the type 1 111 group, including the space-only join of a
                        ' to d, plus the hyphen joiner and the w successor case.
                        Case "111", "411", "511"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If
                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If

                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "b"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                        Case "c"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                If symbol = "a" Then
                                                    heading &= Tmp_content & " "
                                                Else
                                                    heading &= Tmp_content & ", "
                                                End If
                                            End If
                                        Case "n"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & " "
                                            End If
                                        Case "w"

                                        Case "v", "x", "y", "z"
                                            heading &= Tmp_content & " -- "
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                    End Select
                                Else
                                    If auth_tag = "511" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            Select Case auth_tag
                                Case "111", "411"
                                    heading = Trim(heading)
                                Case "511"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' Same rules as the type 1 130 group, with the hyphen joiner added before
                        ' v, x, y and z.
                        Case "130", "430", "530"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If
                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If

                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "d"
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            Else
                                                heading &= Tmp_content & ", "
                                            End If
                                        Case "v", "x", "y", "z"
                                            heading &= Tmp_content & " -- "
                                        Case Else
                                            If have_check = True Then
                                                heading &= Tmp_content & " "
                                            ElseIf Symbol_st = "" Then
                                                heading &= Tmp_content
                                            Else
                                                heading &= Tmp_content & ". "
                                            End If
                                    End Select
                                Else
                                    If auth_tag = "530" Then
                                        Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                        Select Case symbol12
                                            Case "g"
                                                see_symbol = "BT"
                                            Case "h"
                                                see_symbol = "NT"
                                        End Select
                                    End If
                                End If
                            Next

                            Select Case auth_tag
                                Case "130", "430"
                                    heading = Trim(heading)
                                Case "530"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                        ' This family exists only under type 2. A subfield's text is kept only
                        ' when a v, x, y or z subfield follows it or when it is the last subfield.
                        ' Example: aChemistry, xHistory and y20th century give Chemistry --
                        ' History -- 20th century.
                        Case "148", "150", "151", "155", "448", "450", "451", "455", "548", "550", "551", "555"
                            Dim see_symbol As String = "RT"
                            For i = 1 To CatalogArr.Length - 1
                                Symbol_st = ""
                                If i < CatalogArr.Length - 1 Then
                                    Symbol_st = CatalogArr(i + 1).Substring(0, 1).ToString
                                End If

                                symbol = CatalogArr(i).Substring(0, 1)
                                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                                Dim Tmp_content As String = Trim(CatalogArr(i).Substring(1).ToString)
                                Dim last_symbol As String = Tmp_content.Substring(Tmp_content.Length - 1)
                                Dim have_check As Boolean = False
                                If last_symbol = "," Or last_symbol = "." Or last_symbol = "," Or last_symbol = ";" Or last_symbol = ":" Then
                                    have_check = True
                                End If
                                If symbol <> "w" Then
                                    Select Case Symbol_st
                                        Case "v", "x", "y", "z"
                                            heading &= Tmp_content & " -- "
                                        Case "w"
                                        Case Else
                                            ' Only the last subfield gets its text appended here.
                                            ' A non-final subfield followed by any other letter
                                            ' contributes nothing.
                                            If Symbol_st = "" Then
                                                heading &= Tmp_content
                                            End If
                                    End Select
                                Else
                                    ' Only tags 548, 550, 551 and 555 read the w code. Tags 148 to
                                    ' 155 and 448 to 455 of this family ignore it.
                                    Select Case auth_tag
                                        Case "548", "550", "551", "555"
                                            Dim symbol12 As String = CatalogArr(i).Substring(1, 1)
                                            Select Case symbol12
                                                Case "g"
                                                    see_symbol = "BT"
                                                Case "h"
                                                    see_symbol = "NT"
                                            End Select
                                    End Select
                                End If
                            Next

                            ' Tags from the 1 and 4 hundreds return plain text. The 5 hundreds
                            ' tags get the symbol and five spaces in front.
                            Select Case auth_tag
                                Case "148", "150", "151", "155", "448", "450", "451", "455"
                                    heading = Trim(heading)
                                Case "548", "550", "551", "555"
                                    heading = see_symbol & "     " & Trim(heading)
                            End Select

                    End Select
                ' Type 4 ignores auth_tag. It keeps only v, x, y and z subfields, each preceded by
                ' a space, two hyphens and a space.
                Case "4"
                    For i = 1 To CatalogArr.Length - 1
                        symbol = CatalogArr(i).Substring(0, 1)
                        CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")
                        Select Case symbol
                            Case "v", "x", "y", "z"
                                heading &= " -- " & Trim(CatalogArr(i).Substring(1).ToString)
                            Case "a"
                                ' An a subfield under this type opens a modal message box in the
                                ' middle of the conversion. Its text is otherwise left out of the
                                ' heading.
                                MessageBox.Show("มีการลงรหัสเขตข้อมูลย่อยผิดพลาด")
                        End Select


                    Next

                    ' Substring(4) removes the joiner added before the first kept subfield.
                    ' Example: xHistory and y20th century give History -- 20th century. With no v,
                    ' x, y or z subfield the heading is empty, and Substring raises.
                    heading = Trim(heading.Substring(4).ToString)

            End Select
        End If
        Return heading
    End Function
    '*** function แปลงข้อมูล view catalog เพื่อแสดงเป็น see reference
    Public Function ConvertToSeeAlso(ByVal view_catalog As String) As String
        ' Joins the text of every subfield, minus its letter, with single spaces and no
        ' punctuation rules. Character code 30 is not removed here. Example: aSmith, John and
        ' d1900- give Smith, John 1900-.
        Dim seealso As String = ""
        Dim CatalogArr As String()
        CatalogArr = {}
        ' Empty input, or Nothing, which compares equal to it, returns an empty string.
        If view_catalog <> "" Then
            CatalogArr = view_catalog.Split(SubfieldCode)

            For i = 1 To CatalogArr.Length() - 1  'cut a
                ' A one-letter segment contributes an empty string. A zero-length segment, from
                ' two separators in a row, makes Substring(1) raise.
                seealso &= " " & CatalogArr(i).Substring(1).ToString
            Next
        End If
        Return Trim(seealso)
    End Function


    '*** function แปลงข้อมูล view catalog เพื่อนำไปเก็บใน LIB_SEEREFEXT table
    Public Function ConvertToSeeHeading(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String, ByVal see_status As String) As DataTable
        ' Produces a one-row table that pairs USE or UF with a heading made from the a, v, x, y
        ' and z subfields. These are joined by a space, two hyphens and a space; b, c, d, e and
        ' any other letters are left out. see_status 1 gives USE and any other value gives UF.
        ' Empty input returns the table with its two columns and no rows.
        Dim heading As String = ""
        Dim typeName As String = "UF"
        Dim CatalogArr As String()
        Dim returnData As New DataTable("return_see")
        Dim symbol As String = ""
        ' TYPEID receives USE or UF, and TYPENAME receives the heading text.
        returnData.Columns.Add("TYPEID", GetType(String))
        returnData.Columns.Add("TYPENAME", GetType(String))
        CatalogArr = {}
        If view_catalog <> "" Then
            CatalogArr = view_catalog.Split(SubfieldCode)

            For i = 1 To CatalogArr.Length() - 1
                symbol = CatalogArr(i).Substring(0, 1)
                CatalogArr(i) = CatalogArr(i).Replace(Chr(30), "")

                Select Case symbol
                    Case "a"
                        ' Every kept subfield, a included, gets the joiner in front. The leading
                        ' joiner is removed with Substring(4) when the row is added.
                        heading &= " -- " & Trim(CatalogArr(i).Substring(1).ToString)
                    Case "b", "c", "d", "e"

                    Case "v", "x", "y", "z"
                        heading &= " -- " & Trim(CatalogArr(i).Substring(1).ToString)
                End Select
            Next

            If see_status = "1" Then
                typeName = "USE"
            Else
                typeName = "UF"
            End If

            ' Example: aWorld War and xHistory build -- World War -- History, and Substring(4)
            ' leaves World War -- History. With no a, v, x, y or z subfield the heading stays
            ' empty, and Substring(4) raises.
            returnData.Rows.Add(typeName, Trim(heading.Substring(4).ToString))
        End If
        Return returnData
    End Function

    '*** function แปลงข้อมูล view catalog เพื่อนำไปเก็บใน LIBAUTHSEEALSO table
    Public Function ConvertToSeeAlsoHeading(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String) As DataTable
        ' Wraps ConvertToAuthHeading and splits its output into a four-character prefix and the
        ' heading text. The result is one row whose TYPEID holds BT, NT or RT and whose TYPENAME
        ' holds the heading.
        Dim heading As String = ""
        Dim returnData As New DataTable("return_see_also")
        returnData.Columns.Add("TYPEID", GetType(String))
        returnData.Columns.Add("TYPENAME", GetType(String))

        heading = ConvertToAuthHeading(view_catalog, auth_type, auth_tag)


        ' The cut only fits headings that begin with a two-letter symbol and five spaces, as
        ' produced for tags 500, 510, 511, 530 and, under type 2, 548 to 555. Example: RT, five
        ' spaces and Smith give RT and Smith after trimming. For other tags the first four
        ' characters of the heading text are cut off, and a result shorter than four characters
        ' raises.
        returnData.Rows.Add(Trim(heading.Substring(0, 4).ToString), Trim(heading.Substring(4).ToString))

        Return returnData
    End Function

    'ส่วนของ 18X ถ้าเติม $ แล้ว จะใส่ $x $y $z เป็นส่วนต้น ถ้าไม่เติม $ จะใส่ $x $y $z
    Public Function Verify_Format(ByVal ver_content As String, ByVal auth_tag As String) As String
        ' Normalises one typed field into SubfieldCode form, with three cases decided by the first
        ' character. If it is already SubfieldCode, the value is returned unchanged. If it is $, |
        ' or \, the next character is the letter and the first character of its text is
        ' capitalised. Plain text gets a letter chosen from auth_tag and is passed through
        ' Check_Format.
        Dim tmp_fm As String = ""
        Dim tmp_content As String = ""
        ' ver_content must have at least one character. An empty value, or Nothing, makes
        ' Substring(0, 1) raise.
        If ver_content.Substring(0, 1) = SubfieldCode Then    '*** เติม Subfield Code =a =v =x =y =z ตามเดิมที่ ผู้ใช้ลง
            tmp_fm = ver_content
        ElseIf ver_content.Substring(0, 1) = "$" Or ver_content.Substring(0, 1) = "|" Or ver_content.Substring(0, 1) = "\" Then
            ' Needs at least three characters. Only the leading separator is converted in this
            ' branch, so later $, | or \ characters stay as typed, and Check_Format is not
            ' applied.
            tmp_content = ver_content.Substring(2, 1).ToUpper.ToString() _
                     & ver_content.Substring(3).ToString()
            ' Example: $xhistory becomes SubfieldCode, x, then History.
            tmp_fm = SubfieldCode & ver_content.Substring(1, 1).ToString() & tmp_content

            ver_content = tmp_fm
        Else
            tmp_content = ver_content.Substring(0, 1).ToUpper.ToString() _
                         & ver_content.Substring(1).ToString()

            ' Tag 180 maps to x, 181 to z, 182 to y and 185 to v. Any other tag maps to a, so bare
            ' text typed into those tags becomes the matching single subfield.
            Dim symbol = "a"
            Select Case auth_tag
                Case "180"
                    symbol = "x"
                Case "181"
                    symbol = "z"
                Case "182"
                    symbol = "y"
                Case "185"
                    symbol = "v"
                Case Else
                    symbol = "a"
            End Select

            tmp_fm = SubfieldCode & symbol & tmp_content
            ' The typed separators are converted after the prefix is added. Text such as
            ' history$y20th century therefore becomes two subfields.
            tmp_fm = tmp_fm.Replace("$", SubfieldCode).ToString()
            tmp_fm = tmp_fm.Replace("|", SubfieldCode).ToString()
            tmp_fm = tmp_fm.Replace("\", SubfieldCode).ToString()
            ' Example for tag 180: history$y20th century becomes SubfieldCode x History
            ' SubfieldCode y 20th century. Check_Format capitalises the first character of each
            ' subfield's text.
            ver_content = Check_Format(tmp_fm)
        End If
        Return ver_content
    End Function

    ''' <summary>
    ''' Converts |, \, $ and ^ to SubfieldCode, then rebuilds each subfield. Each keeps its letter
    ''' as typed, the first character after the letter is upper-cased, and a period at the end of
    ''' the last subfield is removed. Text before the first separator is dropped, and the whole
    ''' result is trimmed of outer spaces.
    ''' </summary>
    Public Function Check_Format(ByVal check_auth_content As String) As String
        Dim Symbol_tag As String() = {}
        check_auth_content = check_auth_content.Replace("|", SubfieldCode).ToString().
            Replace("\", SubfieldCode).ToString().
            Replace("$", SubfieldCode).ToString().
            Replace("^", SubfieldCode).ToString()
        Symbol_tag = check_auth_content.Split(SubfieldCode)
        Dim check_out = ""
        For i = 1 To Symbol_tag.Length - 1
            ' Two separators in a row produce an empty element. It is kept as a lone SubfieldCode,
            ' so the number of separators is preserved.
            If Symbol_tag(i).ToString = "" Then
                check_out &= SubfieldCode
            Else
                If Symbol_tag(i).Substring(1).ToString <> "" Then   '*** ถ้ามีค่าหลังสัญลักษณ์ subfield code ก็จะใส่  Ex. "$x10$y1532" = "$x10$y1532" | '*** ถ้าใส่แค่ "$x" หรือ "$x " ก็จะเป็น "$x"
                    ' Only the first character of the text is upper-cased. The letter itself is
                    ' left as typed, so an upper-case letter code stays upper-case.
                    Dim tmp_s As String = Symbol_tag(i).Substring(1, 1).ToUpper.ToString()
                    Dim tmp_text As String = Symbol_tag(i).Substring(2).ToString()
                    ' The trailing-period rule applies only to the last subfield. Example:
                    ' xhistory and ycentury. give SubfieldCode x History followed by SubfieldCode
                    ' y Century.
                    If i = Symbol_tag.Length - 1 Then
                        If Symbol_tag(i).Substring(Symbol_tag(i).Length - 1, 1).ToString = "." Then
                            check_out &= SubfieldCode & Symbol_tag(i).Substring(0, 1).ToString &
                               tmp_s & tmp_text.Substring(0, tmp_text.Length - 1).ToString
                        Else
                            check_out &= SubfieldCode & Symbol_tag(i).Substring(0, 1).ToString &
                               tmp_s & tmp_text
                        End If
                    Else
                        check_out &= SubfieldCode & Symbol_tag(i).Substring(0, 1).ToString &
                                tmp_s & tmp_text
                    End If
                Else
                    ' A segment holding only its letter is written back as SubfieldCode plus that
                    ' letter, with no text.
                    check_out &= SubfieldCode & Symbol_tag(i).Substring(0, 1).ToString
                End If
            End If

        Next
        ' Trim affects only the two ends of the whole string; spaces inside or between subfields
        ' stay.
        check_out = Trim(check_out)
        Return check_out
    End Function
    '*** function ตรวจสอบการลงข้อมูล และ ทำ format
    Public Function Format_Error_Check(ByVal content As String, ByVal tag As String) As DataTable

        ' Validates one field and returns a table with a single error column and one row per
        ' problem; an empty table means nothing was found. Each message is a coded string that
        ' starts with 1, carries %0 and %1 markers, and includes the separator, letter or tag it
        ' refers to. The allowed letters for the tag come from LIB_AUTHSUBFIELD.
        Dim tmp_subtag As String() = {}
        ' The field is replaced on each call, so a table returned by an earlier call is not
        ' cleared by a later one.
        dt_clean = New DataTable("Dt_Clean")
        Dt_Clean.Columns.Add("error", GetType(String))

        ' An empty field adds a single row, and the database is not queried.
        If content = "" Then
            Dim tmp_msg As String = "1ไม่มีการลงรายการในเขตข้อมูล%0" & tag
            Dt_Clean.Rows.Add(tmp_msg)
        Else
            tmp_subtag = content.Split(SubfieldCode)

            '*** check subfield ใน tag นี้ทั้งหมดว่ามีอะไรบ้าง เก็บไว้ใน variable all_field
            strSQL = "select subfield from LIB_AUTHSUBFIELD where tagid = '" & Replace(tag, "'", "''") & "'"
            Dim _execute As New DbExecute
            dt = _execute.GetRows(strSQL)

            ' all_field is every allowed letter joined together; for example, rows a, b, c and d
            ' give abcd. It is searched with Like further down.
            Dim all_field = String.Empty
            For Each _dr As DataRow In dt.Rows
                all_field &= _dr("subfield").ToString()
            Next
            Dim i As Integer
            Dim chk_symbol As String = ""

            ' A value with no SubfieldCode splits into one element. It is reported once, and no
            ' per-subfield checks run.
            If tmp_subtag.Length = 1 Then
                Dim tmp_msg As String = "1ไม่มี%0" & SubfieldCode & "%1ในการลงรายการ"
                Dt_Clean.Rows.Add(tmp_msg)
            Else
                For i = 1 To tmp_subtag.Length() - 1
                    ' An empty segment, from two separators in a row or a trailing separator, adds
                    ' a row. The other checks are skipped for that position.
                    If tmp_subtag(i).ToString = "" Then
                        Dt_Clean.Rows.Add("1ไม่มีการลงรายละเอียดในเขตข้อมูล")
                    Else
                        chk_symbol = tmp_subtag(i).Substring(0, 1)
                        tmp_subtag(i) = tmp_subtag(i).Replace(Chr(30), "")

                        ' The first subfield is checked against the tag. An a subfield must carry
                        ' text and is accepted as first for every tag, 180 to 185 included.
                        ' Otherwise, tags sorting from 100 to 179 require a, and tags 180, 181,
                        ' 182 and 185 require x, z, y and v.
                        If i = 1 Then   '*** ประกาศ tmp_msg ให้ i =1  ****
                            If chk_symbol = "a" Then     '*** symbol พิมพ์เล็ก
                                If tmp_subtag(i).Substring(1).ToString = "" Then
                                    Dim tmp_msg As String = "1ไม่มีข้อมูลใน%0" & SubfieldCode & "%0" & "a"
                                    Dt_Clean.Rows.Add(tmp_msg)
                                End If
                            Else
                                Select Case tag
                                    ' Case 100 To 179 compares strings, not numbers, so it matches
                                    ' any tag text that sorts inside that range.
                                    Case "100" To "179"
                                        Dim tmp_msg As String = "1เขตข้อมูลลำดับแรกไม่ใช่%0" & SubfieldCode & "a"
                                        Dt_Clean.Rows.Add(tmp_msg)
                                    Case "180"
                                        If chk_symbol <> "x" Then
                                            Dim tmp_msg As String = "1เขตข้อมูลลำดับแรกไม่ใช่%0" & SubfieldCode & "x"
                                            Dt_Clean.Rows.Add(tmp_msg)
                                        End If
                                    Case "181"
                                        If chk_symbol <> "z" Then
                                            Dim tmp_msg As String = "1เขตข้อมูลลำดับแรกไม่ใช่%0" & SubfieldCode & "z"
                                            Dt_Clean.Rows.Add(tmp_msg)
                                        End If
                                    Case "182"
                                        If chk_symbol <> "y" Then
                                            Dim tmp_msg As String = "1เขตข้อมูลลำดับแรกไม่ใช่%0" & SubfieldCode & "y"
                                            Dt_Clean.Rows.Add(tmp_msg)
                                        End If
                                    Case "185"
                                        If chk_symbol <> "v" Then
                                            Dim tmp_msg As String = "1เขตข้อมูลลำดับแรกไม่ใช่%0" & SubfieldCode & "v"
                                            Dt_Clean.Rows.Add(tmp_msg)
                                        End If
                                End Select
                            End If
                        Else
                            ' a subfields after the first are not checked at all. Any other letter
                            ' must appear in all_field and must carry text.
                            If chk_symbol = "a" Then
                            ElseIf all_field Like "*" & chk_symbol & "*" Then
                                ' Text is tested after character code 30 is removed, so a letter
                                ' followed only by that character counts as empty.
                                If tmp_subtag(i).Substring(1).ToString = "" Then
                                    Dim tmp_msg As String = "1ไม่มีข้อมูลใน%0" & SubfieldCode & chk_symbol
                                    Dt_Clean.Rows.Add(tmp_msg)
                                End If
                            Else
                                ' A letter not listed for the tag produces a row that names both
                                ' the letter and the tag.
                                Dim tmp_msg As String = "1ไม่มีเขตข้อมูลย่อย%0" & chk_symbol & "%1ในเขตข้อมูลหลัก%0" & tag
                                Dt_Clean.Rows.Add(tmp_msg)
                            End If
                        End If

                    End If
                Next
            End If
        End If

        ' The returned table is the same object the Dt_Clean field holds.
        Return Dt_Clean

    End Function

    Function ConvertSeeAlsoContent(ByVal main_id As String, ByVal tag_id As String, ByVal view_catalog As String, ByVal also_id As String) As DataTable
        ' Builds one row describing a see-also link. MAINID comes from main_id, REFID from also_id
        ' and TAGID from tag_id; REFDATA and REFSYMBOL come from the first w subfield. With no w
        ' subfield, or when its second character is neither g nor h, REFDATA is nnnn and REFSYMBOL
        ' is RT.
        Dim data As New DataTable("return_seealso")
        data.Columns.Add("MAINID", GetType(String))
        data.Columns.Add("REFID", GetType(String))
        data.Columns.Add("TAGID", GetType(String))
        data.Columns.Add("REFDATA", GetType(String))
        data.Columns.Add("REFSYMBOL", GetType(String))

        Dim resultstr = "nnnn"
        Dim sideSym As String = ""
        Dim symbolSys = "RT"

        ' Split is called directly, so view_catalog must not be Nothing. An empty string gives one
        ' element, and the default row is returned.
        Dim CatalogArr As String() = view_catalog.Split(SubfieldCode)
        Dim t As String = ""
        For i As Integer = 1 To CatalogArr.Length() - 1
            t = CatalogArr(i).Substring(0, 1).ToString
            If t = "w" Then
                ' The w segment needs a second character, or Substring(1, 1) raises.
                sideSym = CatalogArr(i).Substring(1, 1).ToString()
                Select Case sideSym
                    Case "g"
                        ' g gives gnnn with BT, and h gives hnnn with NT; only the first character
                        ' of REFDATA changes.
                        resultstr = "gnnn"
                        symbolSys = "BT"
                    Case "h"
                        resultstr = "hnnn"
                        symbolSys = "NT"
                End Select
                ' Only the first w subfield is examined. In ConvertToAuthHeading, by contrast, a
                ' later w can overwrite an earlier one.
                Exit For
            End If
        Next
        data.Rows.Add(main_id, also_id, tag_id, resultstr, symbolSys)

        Return data

    End Function

    Function GetSeeAlsoSymbol(ByVal view_catalog As String) As String
        ' Returns only the relationship symbol, using the same rule as ConvertSeeAlsoContent: from
        ' the first w subfield, h gives NT, g gives BT, and anything else, or no w at all, gives
        ' RT. Example: aSmith followed by wh gives NT.
        Dim symbolSys As String = "RT"
        Dim tmpData As String()
        tmpData = {}
        Dim sym1 As String = ""
        tmpData = view_catalog.Split(SubfieldCode)

        For i As Integer = 1 To tmpData.Length() - 1
            sym1 = tmpData(i).Substring(0, 1).ToString
            If sym1 = "w" Then
                Dim sideSym As String = tmpData(i).Substring(1, 1).ToString()
                Select Case sideSym
                    Case "h"
                        symbolSys = "NT"
                    Case "g"
                        symbolSys = "BT"
                End Select
                Exit For
            End If
        Next
        Return symbolSys
    End Function

    '*** ทำเพื่อให้ v,x,y,z จาก ตัวพิมพ์เล็ก เป็น 185,180,182,181 ตอนค้นหา authid ของ heading เพื่อใส่ใน viewIndex
    Public Function ConverttoViewIndex(ByVal view_catalog As String, ByVal auth_type As String, ByVal auth_tag As String) As String
        Dim CatalogArr As String()
        CatalogArr = {}
        ' Each v, x, y or z subfield is looked up as its own authority record and replaced by its
        ' letter plus that record's authid in parentheses. Every other subfield is copied
        ' unchanged. Element 0 is dropped, and an empty string gives an empty result.
        CatalogArr = view_catalog.Split(SubfieldCode)
        Dim t As String = ""
        Dim auth_tag2 As String = ""
        Dim s As String = ""
        Dim d As String = ""
        Dim result As String = ""
        Dim i As Integer

        For i = 1 To CatalogArr.Length() - 1

            t = CatalogArr(i).Substring(0, 1).ToString

            Select Case t
                ' The letter decides which authority tag is searched: v uses 185, x 180, y 182 and
                ' z 181.
                Case "v", "x", "y", "z"

                    Select Case t
                        Case "v"
                            auth_tag2 = "185"
                        Case "x"
                            auth_tag2 = "180"
                        Case "y"
                            auth_tag2 = "182"
                        Case "z"
                            auth_tag2 = "181"
                    End Select

                    strSQL = "select authviewcatalog, authid"
                    strSQL &= " from LIB_AUTHMAIN"
                    strSQL &= " where authtag = '" & auth_tag2 & "'"
                    ' The match ignores spaces and case on both sides. The stored authviewcatalog
                    ' is compared with SubfieldCode plus this segment, with spaces removed, quotes
                    ' doubled and letters lowered. Only records whose whole view catalog is that
                    ' single subfield can match.
                    strSQL &= " and lower(replace(authviewcatalog,' ','')) = '" & SubfieldCode & CatalogArr(i).Replace(" ", "").Replace("'", "''").ToLower & "' "

                    Dim _Execute As New DbExecute
                    dt = _Execute.GetRows(strSQL)

                    '*** มีคำในไฟล์ auth แล้ว
                    If dt.Rows.Count() > 0 Then
                        ' Only the first matching row's authid is used. Example: xHistory matched
                        ' to authid 42 becomes SubfieldCode x(42). When nothing matches, the
                        ' subfield is left out of the result entirely.
                        s = SubfieldCode & t & "(" & dt.Rows(0).Item("authid").ToString & ")"
                        result &= s
                    Else  '*** ไม่มีใน auth
                    End If

                Case Else
                    ' Other subfields, a included, keep their letter and stored text, with no
                    ' trimming or removal of character code 30.
                    result &= SubfieldCode & CatalogArr(i).ToString

            End Select

        Next

        Return result
    End Function

#End Region

    Public Function Convert_Content(ByVal content As String) As String
        ' Works like Verify_Format but ignores the tag. Plain text always gets letter a, ^ is also
        ' accepted as a typed separator, and the result is not passed through Check_Format. Outer
        ' spaces are trimmed first, and an empty value is returned as it is.
        content = Trim(content)
        Dim ch_format As String = ""
        Dim tmp As String = ""

        If content.Length > 0 Then
            ' Text that already starts with SubfieldCode is returned trimmed but otherwise
            ' unchanged.
            If content.Substring(0, 1) = SubfieldCode Then    '*** เติม Subfield Code =a =v =x =y =z ตามเดิมที่ ผู้ใช้ลง
            ElseIf content.Substring(0, 1) = "$" Or content.Substring(0, 1) = "|" Or content.Substring(0, 1) = "\" Or content.Substring(0, 1) = "^" Then
                ' Needs at least three characters after trimming, and only the leading typed
                ' separator is converted here. Example: $xhistory gives SubfieldCode x History.
                tmp = content.Substring(2, 1).ToUpper.ToString() &
                        content.Substring(3).ToString()
                ch_format = SubfieldCode & content.Substring(1, 1).ToString() & tmp

                content = ch_format
            Else
                tmp = content.Substring(0, 1).ToUpper.ToString() &
                            content.Substring(1).ToString()
                ' Example: history$xgeneral gives SubfieldCode a History SubfieldCode x general.
                ' Only the very first character of the whole value is capitalised.
                ch_format = SubfieldCode & "a" & tmp
                ch_format = ch_format.Replace("$", SubfieldCode).ToString()
                ch_format = ch_format.Replace("|", SubfieldCode).ToString()
                ch_format = ch_format.Replace("\", SubfieldCode).ToString()
                ch_format = ch_format.Replace("^", SubfieldCode).ToString()
                content = ch_format
            End If
        End If

        Return content
    End Function

    Public Function CheckUpdateINDC1(ByVal auth_indc1 As String, ByVal auth_indc2 As String, ByVal auth_type_id As String, ByVal auth_tag As String) As String
        ' Picks the first indicator from the two given values by authority type and tag, then
        ' turns every # into a space. Type 1: tag 130 takes auth_indc2, all others take
        ' auth_indc1. Type 2: 100, 110 and 111 take auth_indc1, 130 takes auth_indc2, and others
        ' give #. Type 3: 130 gives # and others take auth_indc1. Any other type gives #.
        Dim data_ind1 As String = "#"
        Select Case auth_type_id
            Case "1" 'name authority
                Select Case auth_tag
                    Case "100"
                        data_ind1 = auth_indc1
                    Case "110"
                        data_ind1 = auth_indc1
                    Case "111"
                        data_ind1 = auth_indc1
                    Case "130"
                        data_ind1 = auth_indc2
                    Case Else
                        data_ind1 = auth_indc1
                End Select
            Case "2" 'subject authority
                Select Case auth_tag
                    Case "100"
                        data_ind1 = auth_indc1
                    Case "110"
                        data_ind1 = auth_indc1
                    Case "111"
                        data_ind1 = auth_indc1
                    Case "130"
                        data_ind1 = auth_indc2
                    Case Else
                        data_ind1 = "#"
                End Select
            Case "3" 'name-title authority
                Select Case auth_tag
                    Case "100"
                        data_ind1 = auth_indc1
                    Case "110"
                        data_ind1 = auth_indc1
                    Case "111"
                        data_ind1 = auth_indc1
                    Case "130"
                        data_ind1 = "#"
                    Case Else
                        data_ind1 = auth_indc1
                End Select
        End Select
        ' A Nothing indicator passed through is mapped to #, so the Replace below has a string to
        ' work on.
        If data_ind1 Is Nothing Then
            data_ind1 = "#"
        End If
        ' Example: type 2 with tag 150 yields # and so returns a single space.
        Return data_ind1.Replace("#", " ")
    End Function
    Public Function AddSpeChartoBib(ByVal gb_content As String) As String

        ' Adds a trailing period when one is missing; for example, Smith, John becomes Smith,
        ' John. with a final period. Text already ending in a period, and empty text, are returned
        ' unchanged. gb_content must not be Nothing, since Length is read directly.
        If gb_content.Length > 0 Then
            If gb_content.Substring(gb_content.Length - 1).ToString <> "." Then
                gb_content &= "."
            End If
        End If
        Return gb_content
    End Function

    Public Function CheckUpdateINDC2(ByVal auth_indc1 As String, ByVal auth_indc2 As String, ByVal auth_type_id As String, ByVal auth_tag As String) As String
        ' Second indicator rules: type 1 is always blank. Type 2 gives 4 except for tag 130, which
        ' is blank. Type 3 passes auth_indc2 through for tag 130 and is blank otherwise. Any other
        ' type is blank.
        Dim data_ind2 As String = "#"
        Select Case auth_type_id
            Case "1" 'name authority
                Select Case auth_tag
                    Case "130"
                        data_ind2 = "#"
                    Case Else
                        data_ind2 = "#"
                End Select
            Case "2" 'subject authority
                Select Case auth_tag
                    Case "130"
                        data_ind2 = "#"
                    Case Else
                        data_ind2 = "4"
                End Select
            Case "3" 'name-title authority
                Select Case auth_tag
                    Case "130"
                        data_ind2 = auth_indc2
                    Case Else
                        data_ind2 = "#"
                End Select
        End Select
        ' # becomes a space; for example, type 2 with tag 100 returns 4, and type 1 with any tag
        ' returns a single space.
        Return data_ind2.Replace("#", " ")
    End Function

End Class
