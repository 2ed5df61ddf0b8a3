' Turns the form's text boxes and grid rows into MARC field strings and appends them to marcDict,
' keyed by tag. Each entry is two indicator characters followed by subfield text, with ChrW(31)
' before each subfield code. Every section reads a template from a control's Tag or a grid column,
' splits off the indicators, fills the rest with freshly built subfields through String.Format,
' adds punctuation before later subfields, and collapses repeated whitespace. After the fields are
' added, any existing 008 and leader entries are patched from the language and material-type
' combos. Nothing here clears marcDict, so it must already hold any loaded leader and 008 before
' the call.
Imports BelsaVik
Imports System.Text.RegularExpressions

Partial Public NotInheritable Class FrmNonMarc
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Validation runs before anything is written to marcDict, so a False result leaves the
    ''' dictionary as it was; every path that passes the three checks ends by returning True.
    ''' </summary>
    Private Function saveNonMarc() As Boolean
        If txtTitle.Text.Trim = "" Then
            MessageBox.Show("โปรดกรอกชื่อเรื่องหลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If cmbMatType.SelectedIndex = -1 Then
            MessageBox.Show("โปรดระบุประเภททรัพยากร", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If cmbLanguage.SelectedIndex = -1 Then
            MessageBox.Show("โปรดระบุภาษา", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' These three working strings are shared by all the sections below; each section assigns
        ' them before reading them, so no value carries over between sections.
        Dim txt As String = ""
        Dim fk As String = ""
        Dim ind As String = ""

        'Title'
        If txtTitle.Text.Trim <> "" Then
            Dim a As String = ""
            Dim b As String = ""
            Dim c As String = ""

            txt = txtTitle.Text.Trim
            ' Each subfield keeps a trailing space so that adjacent template placeholders don't
            ' run together; the whitespace collapse further down removes the doubled spaces this
            ' creates.
            If txt.Length > 0 Then a = ChrW(31) & "a" & txt & " "
            txt = txtSubTitle.Text.Trim
            If txt.Length > 0 Then b = ChrW(31) & "b" & txt & " "
            txt = txtAuthor.Text.Trim
            ' The author text is used here as the 245 $c statement of responsibility, where the
            ' loaded 245 had none, and again below for the 1XX entry.
            If txt.Length > 0 Then c = ChrW(31) & "c" & txt & " "

            ' Tag holds two indicator characters followed by a String.Format template whose {0},
            ' {1} and {2} receive the $a, $b and $c text built above (a loaded $c stands in the
            ' template in place of {2}).
            fk = txtTitle.Tag.ToString
            ' Mid is 1-based: with a Tag of "10{0}{1}{2}", ind becomes "10" and fk becomes
            ' "{0}{1}{2}". Tag.ToString throws if the Tag was never set.
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, a, b, c)
            ' Piece 0 holds whatever precedes the first delimiter, and each later piece starts
            ' with its subfield code. For example, "\x1FaT \x1FbS \x1FcA " splits into {"", "aT ",
            ' "bS ", "cA "}, and the loop turns "aT " into "aT  :" and "bS " into "bS  /". The
            ' Trim check stops a mark the user already typed from being doubled. If $b is absent,
            ' the " /" is added after $a instead.
            Dim d() As String = txt.Split(ChrW(31))
            For k As Integer = 1 To d.Length - 1
                If d(k).StartsWith("b") AndAlso Not d(k - 1).Trim.EndsWith(":") Then
                    d(k - 1) &= " :"
                ElseIf d(k).StartsWith("c") AndAlso Not d(k - 1).Trim.EndsWith("/") Then
                    d(k - 1) &= " /"
                End If
            Next
            txt = String.Join(ChrW(31), d)

            ' This turns the "T  :" produced above into "T :". It also shrinks any run of spaces
            ' inside the user's own text.
            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                ' Entries are appended rather than replaced, so repeated tags keep their order of
                ' insertion.
                If Not marcDict.ContainsKey("245") Then marcDict.Add("245", New List(Of String))
                marcDict.Item("245").Add(ind & txt)
            End If
        End If

        'Author'
        If txtAuthor.Text.Trim <> "" Then
            Dim a As String = ""

            txt = txtAuthor.Text.Trim
            If txt.Length > 0 Then a = ChrW(31) & "a" & txt & " "

            ' The same trimmed author text already placed in 245 $c becomes $a of the 1XX field
            ' here.
            fk = txtAuthor.Tag.ToString
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, a)
            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                Dim tag As String = "100"

                ' A SelectedIndex of -1, or any index above 3, leaves the default tag "100".
                Select Case cmbAuthorType.SelectedIndex
                    Case 0
                        tag = "100"
                    Case 1
                        tag = "110"
                    Case 2
                        tag = "111"
                    Case 3
                        tag = "130"
                End Select

                If Not marcDict.ContainsKey(tag) Then marcDict.Add(tag, New List(Of String))
                marcDict.Item(tag).Add(ind & txt)
            End If
        End If

        'Added Author'
        For Each row As DataGridViewRow In dgvAuthor.Rows
            Dim a As String = ""

            txt = CStr(row.Cells(ColAtName.Name).Value).Trim
            If txt.Length > 0 Then a = ChrW(31) & "a" & txt & " "

            ' This reverse lookup finds the key whose display value matches the cell text. First
            ' throws InvalidOperationException when no value matches, which aborts the save.
            Dim tag As String = authorType.First(Function(x) x.Value = CStr(row.Cells(ColAtType.Name).Value)).Key

            ' The hidden column uses the same layout as the title's Tag: two indicators followed
            ' by a Format template.
            fk = CStr(row.Cells(ColAtAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, a)
            txt = Regex.Replace(txt, "\s{2,}", " ")

            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey(tag) Then marcDict.Add(tag, New List(Of String))
                marcDict.Item(tag).Add(ind & txt)
            End If

        Next

        'SubTitle'
        For Each row As DataGridViewRow In dgvSubTitle.Rows
            Dim inner As String = ""

            txt = CStr(row.Cells(ColStName.Name).Value).Trim
            If txt.Length > 0 Then inner = ChrW(31) & "a" & txt & " "

            fk = CStr(row.Cells(ColStAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, inner)
            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey("246") Then marcDict.Add("246", New List(Of String))
                marcDict.Item("246").Add(ind & txt)
            End If
        Next

        'ISBN'
        For Each row As DataGridViewRow In dgvISBN.Rows
            Dim inner As String = ""
            Dim tag As String = ""

            txt = CStr(row.Cells(ColIsName.Name).Value).Trim
            If txt.Length > 0 Then inner = ChrW(31) & "a" & txt & " "

            ' The ISBN-type cell selects the tag through the same reverse lookup on isnType, with
            ' the same exception when nothing matches.
            tag = isnType.First(Function(x) x.Value = CStr(row.Cells(ColIsType.Name).Value)).Key

            fk = CStr(row.Cells(ColIsAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, inner)
            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey(tag) Then marcDict.Add(tag, New List(Of String))
                marcDict.Item(tag).Add(ind & txt)
            End If
        Next

        'Publication'
        For Each row As DataGridViewRow In dgvPublication.Rows
            Dim a As String = ""
            Dim b As String = ""
            Dim c As String = ""

            txt = CStr(row.Cells(ColPbName.Name).Value).Trim
            If txt.Length > 0 Then a = ChrW(31) & "a" & txt & " "
            txt = CStr(row.Cells(ColPbPublisher.Name).Value).Trim
            If txt.Length > 0 Then b = ChrW(31) & "b" & txt & " "
            txt = CStr(row.Cells(ColPbYear.Name).Value).Trim
            If txt.Length > 0 Then c = ChrW(31) & "c" & txt & " "

            fk = CStr(row.Cells(ColPbAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, a, b, c)
            Dim d() As String = txt.Split(ChrW(31))
            ' Publication fields get " :" before $b and " ," before $c, following the same rules
            ' as the title loop.
            For k As Integer = 1 To d.Length - 1
                If d(k).StartsWith("b") AndAlso Not d(k - 1).Trim.EndsWith(":") Then
                    d(k - 1) &= " :"
                ElseIf d(k).StartsWith("c") AndAlso Not d(k - 1).Trim.EndsWith(",") Then
                    d(k - 1) &= " ,"
                End If
            Next
            txt = String.Join(ChrW(31), d)

            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey("260") Then marcDict.Add("260", New List(Of String))
                marcDict.Item("260").Add(ind & txt)
            End If
        Next

        'Edition'
        For Each row As DataGridViewRow In dgvEdition.Rows
            Dim inner As String = ""

            txt = CStr(row.Cells(ColEdName.Name).Value).Trim
            If txt.Length > 0 Then inner = ChrW(31) & "a" & txt & " "

            fk = CStr(row.Cells(ColEdAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, inner)
            txt = Regex.Replace(txt, "\s{2,}", " ")

            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey("250") Then marcDict.Add("250", New List(Of String))
                marcDict.Item("250").Add(ind & txt)
            End If
        Next

        'Subject'
        For Each row As DataGridViewRow In dgvSubject.Rows
            Dim inner As String = ""
            Dim tag As String = ""

            tag = subjectType.First(Function(k) k.Value = CStr(row.Cells(ColSjType.Name).Value)).Key

            ' Unlike the other grids, the subject column already holds the finished subfield text
            ' after its indicators, so no String.Format step is applied.
            fk = CStr(row.Cells(ColSjMARC.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            inner = fk
            txt = Regex.Replace(inner, "\s{2,}", " ")

            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey(tag) Then marcDict.Add(tag, New List(Of String))
                marcDict.Item(tag).Add(ind & txt)
            End If
        Next

        'Physical'
        For Each row As DataGridViewRow In dgvPhysical.Rows
            Dim a As String = ""
            Dim b As String = ""
            Dim c As String = ""

            txt = CStr(row.Cells(ColPhPage.Name).Value).Trim
            If txt.Length > 0 Then a = ChrW(31) & "a" & txt & " "
            txt = CStr(row.Cells(ColPhDetail.Name).Value).Trim
            If txt.Length > 0 Then b = ChrW(31) & "b" & txt & " "
            txt = CStr(row.Cells(ColPhSize.Name).Value).Trim
            If txt.Length > 0 Then c = ChrW(31) & "c" & txt & " "

            fk = CStr(row.Cells(ColPhAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, a, b, c)
            Dim d() As String = txt.Split(ChrW(31))
            ' Physical description fields get " :" before $b and " ;" before $c.
            For k As Integer = 1 To d.Length - 1
                If d(k).StartsWith("b") AndAlso Not d(k - 1).Trim.EndsWith(":") Then
                    d(k - 1) &= " :"
                ElseIf d(k).StartsWith("c") AndAlso Not d(k - 1).Trim.EndsWith(";") Then
                    d(k - 1) &= " ;"
                End If
            Next
            txt = String.Join(ChrW(31), d)

            txt = Regex.Replace(txt, "\s{2,}", " ")
            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey("300") Then marcDict.Add("300", New List(Of String))
                marcDict.Item("300").Add(ind & txt)
            End If
        Next

        'Note'
        For Each row As DataGridViewRow In dgvNote.Rows
            Dim inner As String = ""

            txt = CStr(row.Cells(ColNtName.Name).Value).Trim
            If txt.Length > 0 Then inner = ChrW(31) & "a" & txt & " "

            Dim tag As String = noteType.First(Function(x) x.Value = CStr(row.Cells(ColNtType.Name).Value)).Key

            fk = CStr(row.Cells(ColNtAll.Name).Value)
            ind = Mid(fk, 1, 2)
            fk = Mid(fk, 3)

            txt = String.Format(fk, inner)
            txt = Regex.Replace(txt, "\s{2,}", " ")

            If txt.Trim <> "" Then
                If Not marcDict.ContainsKey(tag) Then marcDict.Add(tag, New List(Of String))
                marcDict.Item(tag).Add(ind & txt)
            End If
        Next

        '008 pub year'
        If marcDict.ContainsKey("008") Then
            ' Only the first 008 entry is read and rewritten. Mid(tag008, 8, 4) covers 0-based
            ' positions 7–10, the first date slot.
            Dim tag008 As String = marcDict.Item("008").Item(0)
            Dim hasYear As String = Mid(tag008, 8, 4)

            If hasYear.Trim = "" Then
                hasYear = Now.Year.ToString("0000")

                If marcDict.ContainsKey("260") Then
                    ' The lookbehind takes the text that follows "\x1Fc" up to the next control
                    ' character, and the delimiter itself is one. For example, "\x1Fc2019 ."
                    ' yields "2019 .", and the next step then extracts "2019".
                    Dim Arryr() As String = marcDict.Item("260").Select(Function(str) Regex.Match(str, "(?<=\x1F[c])[^\p{C}]+").ToString()).ToArray
                    ' Rows whose $c has no four-digit run drop out here, so the chosen year is the
                    ' first four-digit run found across all 260 entries, in list order. The
                    ' current year is kept only when no entry has one.
                    Arryr = Arryr.Select(Function(str) Regex.Match(str, "\d{4}").ToString()).Where(Function(str) str <> "").ToArray

                    If Arryr.Length > 0 Then hasYear = Arryr.First
                End If
            End If

            ' Positions 0–6 and 11–34 are kept, the year fills 7–10, and 35–37 get the first three
            ' characters of the language text padded with "#" (for example, "en" becomes "en#").
            ' Everything from 38 on is kept. A year already present is left as it was, but the
            ' language is always overwritten. An 008 shorter than 38 characters makes Substring
            ' throw.
            tag008 = tag008.Substring(0, 7) & hasYear & tag008.Substring(11, 24) & (cmbLanguage.Text & "###").Substring(0, 3) & tag008.Substring(38)
            marcDict.Item("008").Item(0) = tag008
        End If

        'LDR 06/07'
        If marcDict.ContainsKey("leader") Then
            ' The 1-based positions 7 and 8 are leader bytes 06 and 07.
            Dim ldr06 As String = Mid(marcDict.Item("leader").Item(0), 7, 1)
            Dim ldr07 As String = Mid(marcDict.Item("leader").Item(0), 8, 1)

            ' The leader changes only when the combo text differs, ignoring case, from the type
            ' that getMatType reports for the current bytes.
            If cmbMatType.Text.ToLower <> GlobalFunction.getMatType(ldr06, ldr07).ToString.ToLower Then
                Dim newldr06 As String = ldr06
                Dim newldr07 As String = ldr07

                ' Removing spaces and lowercasing lets a label such as "Computer File" match
                ' "computerfile". Any text not listed here keeps the old bytes, so the leader is
                ' rewritten unchanged.
                Select Case cmbMatType.Text.Replace(" ", "").ToLower
                    Case "book"
                        newldr06 = "a"
                        newldr07 = "m"
                    Case "serial"
                        newldr06 = "a"
                        newldr07 = "s"
                    Case "music"
                        newldr06 = "j"
                        newldr07 = "m"
                    Case "map"
                        newldr06 = "e"
                        newldr07 = "m"
                    Case "visual"
                        newldr06 = "o"
                        newldr07 = "m"
                    Case "computerfile"
                        newldr06 = "m"
                        newldr07 = "m"
                    Case "mixed"
                        newldr06 = "p"
                        newldr07 = "m"
                End Select

                Dim tmp As String = marcDict.Item("leader").Item(0)
                ' This splice keeps leader characters 1–6 and 9 onward, and replaces only the two
                ' type bytes.
                marcDict.Item("leader").Item(0) = Mid(tmp, 1, 6) & newldr06 & newldr07 & Mid(tmp, 9)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' The method shows the label in quotes in a warning and returns False only when the field is
    ''' required and the control's trimmed text is empty. It returns True in every other case,
    ''' including when the field is not required.
    ''' </summary>
    Private Function requireValue(ByVal require As Boolean, ByVal label As String, ByVal ctrl As Control) As Boolean
        If require AndAlso ctrl.Text.Trim = "" Then
            MessageBox.Show("โปรดกรอก """ & label & """", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

End Class
