' Turns the rows of a tagged worksheet grid (MARC-style field tags with subfield data) into
' printable 5 by 3 inch catalogue cards and shows them in one print preview per tab. The
' constructor parses every row once into the private fields for author, title, edition,
' publication and the rest, and those fields stay fixed for the form's life. Each print pass, from
' a preview refresh or from Print, runs BeginPrint, then PrintPage once per page, then EndPrint.
' BeginPrint measures the font's space width, builds the paragraph list for the selected tab with
' one of the gen methods and copies it for PrintPage to consume. EndPrint sets the preview's row
' count from the pages counted.
Option Explicit On
Option Strict On

Imports BelsaVik.Library
Imports BelsaVik.Enumeration
Imports System.Text.RegularExpressions

Imports Microsoft.ReportingServices
Imports System.Drawing.Printing

Public Class FrmViewArtCard

#Region "Key"
    ''' <summary>
    ''' Identifier used in the error code shown when a worksheet row fails to parse, so a failure in
    ''' this form reads as 02.36.1.1.
    ''' </summary>
    Const formID As Integer = 36

#End Region

    Private _leader As String
    Private _worksheet As DataGridView

    ''' <summary>
    ''' One block of card text. partValue already carries any leading line breaks and indent spaces,
    ''' and the partName "newpage" is a marker that ends the current card rather than text to draw.
    ''' </summary>
    Private Structure ParagraphInfo
        Public partName As String
        Public partValue As String
        Public Sub New(ByVal partName As String, ByVal partValue As String)
            Me.partName = partName
            Me.partValue = partValue
        End Sub
    End Structure
#Region "Variable"
    ''' <summary>
    ''' Number of space characters that are as wide as one "b" in the current print font. It is 0
    ''' until BeginPrint measures it, so the gen methods only produce correct indents when called
    ''' after that measurement.
    ''' </summary>
    Private _spacewidth As Single = 0.0
    Private _author As String = ""
    Private _title As String = ""
    ''' <summary>
    ''' The list fields collect repeatable fields in worksheet row order. The card builders join
    ''' them with ", " or "., ", so their order is the order printed.
    ''' </summary>
    Private _edition As New List(Of String)
    Private _map As New List(Of String)
    Private _holding As New List(Of String)
    Private _publication As New List(Of String)
    Private _physical As New List(Of String)
    Private _series As New List(Of String)
    Private _note As New List(Of String)
    Private _isbnissn As New List(Of String)
    Private _subject As New List(Of String)
    ''' <summary>
    ''' Keeps only the last accepted call number row, because every qualifying row overwrites it.
    ''' </summary>
    Private _callnumber As String = ""
    Private _joinauthor As New List(Of String)
    Private _addtitle As New List(Of String)
    ''' <summary>
    ''' Paragraph list for the selected tab, rebuilt on each BeginPrint. tsbPrint also uses it to
    ''' tell whether any preview has been built yet.
    ''' </summary>
    Private m_Paragraphs As Collection
    ''' <summary>
    ''' Working copy that PrintPage empties from the front. Leftover text of a split paragraph is
    ''' pushed back onto the front of this list.
    ''' </summary>
    Private m_ParagraphsToPrint As Collection
    ''' <summary>
    ''' Page counter for the current print pass, read by EndPrint to size the preview grid.
    ''' </summary>
    Private m_PagesPrinted As Integer
#End Region
    Public Sub New(ByVal leader As String, ByVal worksheet As DataGridView)
        InitializeComponent()
        _leader = leader
        _worksheet = worksheet

        ' PaperSize is given in hundredths of an inch, so 500 by 300 is a 5 by 3 inch card. With
        ' zero margins, MarginBounds covers the whole card, which PrintPage relies on for the
        ' border and all positions.
        With PrintDoc1.DefaultPageSettings
            .PaperSize = New PaperSize("Custom Size", 500, 300)
            .Margins = New Margins(0, 0, 0, 0)
        End With


        ' Fills the font box with every installed family, so any name the user picks can be used
        ' to build the print font in BeginPrint and PrintPage.
        For Each ff As FontFamily In New Drawing.Text.InstalledFontCollection().Families
            tscFont.Items.Add(ff.Name)
        Next

        ' Selecting these defaults raises the toolbar SelectedIndexChanged handlers. FindString
        ' returns -1 when no item starts with the text, which leaves the box unselected.
        tscFont.SelectedIndex = tscFont.FindString("Tahoma")
        tscSize.SelectedIndex = tscSize.FindString("10")
        tscZoom.SelectedIndex = tscZoom.FindString("100%")

        ' The worksheet is parsed only here, so later edits to the grid are not seen by this form.
        getCardComponent()

    End Sub

#Region "Generate Card Components"
    ''' <summary>
    ''' Fills the card fields from the worksheet grid. Each row's ColTag picks the field, and its
    ''' Data cell is split into one-letter-coded subfields with regular expressions.
    ''' </summary>
    Private Sub getCardComponent()
        Dim str As String = ""

        For Each row As DataGridViewRow In _worksheet.Rows
            Try

                ' Each subfield delimiter becomes two US characters (Chr 31). The patterns below
                ' consume one US as the end of a subfield, which leaves the second US to start the
                ' next match. Subfields a then c become US US a... US US c..., and each one
                ' matches separately.
                str = CStr(row.Cells("Data").Value).Replace(LibConfig.SubfieldCode, New String(Chr(31), 2))


                ' Tags are compared as strings, so the Case ranges and lists below depend on exact
                ' text such as "020" with its leading zero.
                Select Case CStr(row.Cells("ColTag").Value)
                    Case "100", "110", "111"
                        Dim ma100Str As String = ""
                        Dim mb100Str As String = ""

                        ' Collects subfields a and c, case-insensitively. The match list is built
                        ' before the loop, so reassigning str inside it does not change which
                        ' matches are visited.
                        For Each m As Match In Regex.Matches(str, "\x1F([ac].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            ' Strips the surrounding US characters and the code letter. For a
                            ' match of US "aSmith" US, this leaves "Smith".
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            ' The match always starts with a single US, so character 1 is the
                            ' subfield code.
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma100Str = str.Trim
                                Case "c" '----c
                                    mb100Str = str.Trim
                            End Select

                        Next

                        ' For tags 110 and 111 only subfield a is kept. For 100, "Smith" with c
                        ' "Sir" gives "Smith, Sir", while an empty c gives "Smith, " and the Trim
                        ' on the next lines removes that trailing comma and space.
                        _author = ma100Str
                        ' Only the 100 tag joins subfield c; the 110 and 111 cases keep subfield a
                        ' alone.
                        If CStr(row.Cells("ColTag").Value) = "100" Then
                            _author &= ", " & mb100Str
                            _author = _author.Trim(","c, " "c)
                        End If

                    Case "245"
                        Dim ma245Str As String = ""
                        Dim mb245Str As String = ""

                        ' Builds the title as "a / c". The a part loses any trailing slash and
                        ' spaces first, so "Title /" with c "by X" becomes "Title / by X".
                        For Each m As Match In Regex.Matches(str, "\x1F([ac].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma245Str = str.Trim("/"c, " "c)

                                Case "c" '----c
                                    mb245Str = " / " & str.Trim
                            End Select
                        Next
                        ' A 245 row without subfield a leaves any earlier title in place.
                        If ma245Str <> "" Then
                            _title = ma245Str & mb245Str
                        End If
                    Case "250"
                        ' Takes only the first subfield a. When there is none, the match is empty
                        ' and the row is skipped on the next line.
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        ' Drops the subfield code letter that is left after the US characters are
                        ' trimmed.
                        str = str.Substring(1)
                        ' A purely numeric edition such as "2" is passed with a fixed format
                        ' string through getMessage. Any other text is stored as written.
                        If IsNumeric(str.Trim) Then
                            _edition.Add(getMessage("พิมพ์ครั้งที่ {0}", str.Trim))
                        Else
                            _edition.Add(str.Trim)
                        End If
                    Case "255"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _map.Add(str.Trim)
                    Case "866"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _holding.Add(str.Trim)

                    Case "260"
                        Dim ma260Str As String = ""
                        Dim mb260Str As String = ""
                        Dim mc260Str As String = ""

                        ' Each match is one publication statement: subfield a followed optionally
                        ' by b and then c. A second a in the same row starts a new statement, so
                        ' one row can add several entries.
                        For Each m As Match In Regex.Matches(str, "\x1F(a.*?)(\x1F|$)(\x1F(b.*?)(\x1F|$))?(\x1F(c.*?)(\x1F|$))?", RegexOptions.IgnoreCase)
                            ma260Str = ""
                            mb260Str = ""
                            mc260Str = ""
                            ' Splitting on US leaves empty pieces between the doubled delimiters.
                            ' Those are skipped, and each remaining piece starts with its code
                            ' letter.
                            For Each x As String In m.ToString.Split(Chr(31))
                                If x.Trim(Chr(31)).Length = 0 Then Continue For

                                Select Case x.Substring(0, 1).ToLower
                                    Case "a" '----a
                                        ' Punctuation at the joins is rebuilt: a loses trailing
                                        ' colons, b loses trailing commas and gets " : ", and c
                                        ' gets ", ". So a "Bangkok :" with b "Press," and c "2001"
                                        ' gives "Bangkok : Press, 2001".
                                        ma260Str = x.Trim(Chr(31)).Substring(1).Trim(":"c, " "c)
                                    Case "b" '----b
                                        mb260Str = " : " & x.Trim(Chr(31)).Substring(1).Trim(","c, " "c)
                                    Case "c" '----c
                                        mc260Str = ", " & x.Trim(Chr(31)).Substring(1)
                                End Select
                            Next
                            ' A statement without a place (subfield a) is dropped.
                            If ma260Str <> "" Then
                                _publication.Add(ma260Str & mb260Str & mc260Str)
                            End If

                        Next
                    Case "300"
                        Dim ma300Str As String = ""
                        Dim mb300Str As String = ""
                        Dim mc300Str As String = ""

                        ' Physical description: subfield a, then e after " ; ", then c after " :
                        ' ". The order differs from the letter order.
                        For Each m As Match In Regex.Matches(str, "\x1F([ace].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma300Str = str.Trim(";"c, " "c)
                                Case "e" '----e
                                    mc300Str = " ; " & str.Trim(":"c, " "c)
                                Case "c" '----c
                                    mb300Str = " : " & str.Trim()
                            End Select
                        Next
                        If ma300Str <> "" Then
                            _physical.Add(ma300Str & mc300Str & mb300Str)
                        End If

                    Case "490"
                        Dim ma490Str As String = ""
                        Dim mv490Str As String = ""

                        ' Series statement from subfield a with volume v after " ; ". The entry is
                        ' added inside the match loop, once subfield a has been seen.
                        For Each m As Match In Regex.Matches(str, "\x1F([av].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma490Str = str.Trim(";"c, " "c)
                                Case "v" '----v
                                    mv490Str = " ; " & str.Trim()

                            End Select
                            If ma490Str <> "" Then
                                _series.Add(ma490Str & mv490Str)
                            End If
                        Next

                    ' Contents and summary notes (505 and 520) share one list, with only the first
                    ' subfield a of each row.
                    Case "505", "520"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _note.Add(str.Trim)
                    Case "020", "022"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _isbnissn.Add(str.Trim)
                    ' A string range, so it takes every tag whose text sorts from "600" to "699".
                    ' Each subject is a with its x subdivision after " -- ", and trailing hyphens
                    ' are first trimmed from a.
                    Case "600" To "699"
                        Dim ma600Str As String = ""
                        Dim mx600Str As String = ""

                        For Each m As Match In Regex.Matches(str, "\x1F([ax].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma600Str = str.Trim("-"c, " "c)
                                Case "x" '----x
                                    mx600Str = " -- " & str.Trim()

                            End Select
                        Next
                        If ma600Str <> "" Then
                            _subject.Add(ma600Str & mx600Str)
                        End If
                    Case "050", "060", "082"
                        ' The callnumber parameter selects one scheme: DC keeps only tag 082, LC
                        ' only 050 and NLM only 060. With any other value, all three tags are
                        ' accepted and the last qualifying row wins.
                        If BelsaVik.Parameters.getParam("callnumber").ToUpper = "DC" AndAlso CStr(row.Cells("ColTag").Value) <> "082" Then
                            Continue For
                        ElseIf BelsaVik.Parameters.getParam("callnumber").ToUpper = "LC" AndAlso CStr(row.Cells("ColTag").Value) <> "050" Then
                            Continue For
                        ElseIf BelsaVik.Parameters.getParam("callnumber").ToUpper = "NLM" AndAlso CStr(row.Cells("ColTag").Value) <> "060" Then
                            Continue For
                        End If

                        Dim ma050Str As String = ""
                        Dim mb050Str As String = ""

                        ' The call number is subfield a followed by a space and subfield b.
                        ' PrintPage later splits it on spaces into at most two printed lines.
                        For Each m As Match In Regex.Matches(str, "\x1F([ab].*?)(\x1F|$)", RegexOptions.IgnoreCase)
                            str = m.ToString.Trim(Chr(31)).Substring(1)
                            Select Case m.ToString.Substring(1, 1).ToLower
                                Case "a" '----a
                                    ma050Str = str.Trim
                                Case "b" '----b
                                    mb050Str = " " & str.Trim()

                            End Select
                        Next
                        ' A row without subfield a does not overwrite an earlier call number.
                        If (ma050Str <> "") Then
                            _callnumber = ma050Str & mb050Str
                        End If

                    ' Added authors keep only the first subfield a. Each entry drives one card in
                    ' genJoinAuthor and is also listed on the title cards.
                    Case "700", "710", "711"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _joinauthor.Add(str.Trim)
                    Case "246"
                        str = Regex.Match(str, "\x1F(a.*?)(\x1F|$)", RegexOptions.IgnoreCase).ToString.Trim(Chr(31))
                        If str.Trim.Length = 0 Then Continue For

                        str = str.Substring(1)

                        _addtitle.Add(str.Trim)
                End Select
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Next row
    End Sub

#End Region

#Region "Generage Card Display"
    ''' <summary>
    ''' Main entry card: the author line at the smaller indent, then the title block and each later
    ''' block at the larger indent. Indents are counted in "b" widths through _spacewidth.
    ''' </summary>
    Private Sub genAuthorCard()
        m_Paragraphs = New Collection()

        ' Three leading line breaks push the heading down. The 9 "b"-width indent keeps text to
        ' the right of the call number that PrintPage draws at the left margin from the top.
        m_Paragraphs.Add(New ParagraphInfo("author", vbCrLf & vbCrLf & vbCrLf & New String(" "c, CInt(9 * _spacewidth)) & _author))
        Dim titleStr As String = _title
        If _edition IsNot Nothing AndAlso _edition.Count > 0 Then
            ' ISBD-style joining: title ". -- " editions ". -- " publication. For example "T" with
            ' edition "2nd ed." and place "P" gives "T. -- 2nd ed.. -- P", with no dot collapsing
            ' here.
            titleStr &= ". -- " & String.Join(", ", _edition.ToArray())
        End If
        If _publication IsNot Nothing AndAlso _publication.Count > 0 Then
            titleStr &= ". -- " & String.Join(", ", _publication.ToArray())
        End If

        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("title", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If
        ' Entries are joined with "., " and any run of two or more dots becomes one. So "ix, 200
        ' p." and "ill." give "ix, 200 p.., ill." which becomes "ix, 200 p., ill.".
        titleStr = Regex.Replace(String.Join("., ", _physical.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("physical", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If

        titleStr = Regex.Replace(String.Join("., ", _note.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("note", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If
        titleStr = Regex.Replace(String.Join("., ", _isbnissn.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("isbnissn", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If

        titleStr = Regex.Replace(String.Join("., ", _subject.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            ' Two extra line breaks set the subject tracing apart from the description above it.
            m_Paragraphs.Add(New ParagraphInfo("subject", vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If

    End Sub

    ''' <summary>
    ''' Title entry card: the title block is the heading and is always added, even when empty. Added
    ''' authors are listed after the notes.
    ''' </summary>
    Private Sub genTitleCard()
        m_Paragraphs = New Collection()
        Dim titleStr As String = _title
        If _edition IsNot Nothing AndAlso _edition.Count > 0 Then
            titleStr &= ". -- " & String.Join(", ", _edition.ToArray())
        End If
        If _publication IsNot Nothing AndAlso _publication.Count > 0 Then
            titleStr &= ". -- " & String.Join(", ", _publication.ToArray())
        End If

        ' The continuation lines of this title are indented to 13 "b" widths by the line rebuild
        ' in PrintPage, which gives a hanging indent under the 9-width first line.
        m_Paragraphs.Add(New ParagraphInfo("title", vbCrLf & vbCrLf & vbCrLf & New String(" "c, CInt(9 * _spacewidth)) & titleStr))

        titleStr = Regex.Replace(String.Join("., ", _physical.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("physical", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If

        titleStr = Regex.Replace(String.Join("., ", _note.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("note", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If
        titleStr = Regex.Replace(String.Join("., ", _joinauthor.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("joinauthor", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If
        titleStr = Regex.Replace(String.Join("., ", _isbnissn.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("isbnissn", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If

        titleStr = Regex.Replace(String.Join("., ", _subject.ToArray()), "\.{2,}", ".")
        If titleStr <> "" Then
            m_Paragraphs.Add(New ParagraphInfo("subject", vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & titleStr))
        End If
    End Sub

    ''' <summary>
    ''' Builds one card per added author, each headed by that name and ending with a "newpage"
    ''' marker. No added authors means an empty list and no preview pages.
    ''' </summary>
    Private Sub genJoinAuthor()
        m_Paragraphs = New Collection()
        For authorU As Integer = 0 To _joinauthor.Count - 1
            ' The partName carries the index, such as joinauthor0, so the heading paragraph
            ' differs from the plain "joinauthor" listing that comes later on the card.
            m_Paragraphs.Add(New ParagraphInfo("joinauthor" & CStr(authorU), vbCrLf & vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & _joinauthor(authorU)))
            Dim titleStr As String = _title
            If _edition IsNot Nothing AndAlso _edition.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _edition.ToArray())
            End If
            If _publication IsNot Nothing AndAlso _publication.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _publication.ToArray())
            End If

            ' The title is added unconditionally here at the 9 indent, unlike the author,
            ' added-title and subject cards, which skip an empty title and use 13.
            m_Paragraphs.Add(New ParagraphInfo("title", New String(" "c, CInt(9 * _spacewidth)) & titleStr))

            titleStr = Regex.Replace(String.Join("., ", _physical.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("physical", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _note.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("note", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _joinauthor.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("joinauthor", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _isbnissn.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("isbnissn", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _subject.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("subject", vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            ' Ends this card. PrintPage stops the page at this marker and counts a new page only
            ' if more paragraphs follow.
            m_Paragraphs.Add(New ParagraphInfo("newpage", ""))
        Next

    End Sub

    ''' <summary>
    ''' One card per added title from the 246 rows, each headed by that title and followed by the
    ''' main author and the full description.
    ''' </summary>
    Private Sub genAddTitle()
        m_Paragraphs = New Collection()
        For authorU As Integer = 0 To _addtitle.Count - 1
            ' Headings at the 13 indent with three leading breaks. The author line below uses the
            ' 9 indent, as on the main entry card.
            m_Paragraphs.Add(New ParagraphInfo("addtitle" & CStr(authorU), vbCrLf & vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & _addtitle(authorU)))
            m_Paragraphs.Add(New ParagraphInfo("author", New String(" "c, CInt(9 * _spacewidth)) & _author))
            Dim titleStr As String = _title
            If _edition IsNot Nothing AndAlso _edition.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _edition.ToArray())
            End If
            If _publication IsNot Nothing AndAlso _publication.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _publication.ToArray())
            End If

            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("title", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _physical.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("physical", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _note.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("note", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _isbnissn.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("isbnissn", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _subject.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("subject", vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            m_Paragraphs.Add(New ParagraphInfo("newpage", ""))
        Next

    End Sub

    ''' <summary>
    ''' One card per subject heading. Each card also repeats the full subject tracing at its foot,
    ''' so a record with two subjects prints both on each of its two cards.
    ''' </summary>
    Private Sub genSubjectCard()
        m_Paragraphs = New Collection()
        For sjU As Integer = 0 To _subject.Count - 1
            m_Paragraphs.Add(New ParagraphInfo("subject" & CStr(sjU), vbCrLf & vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & _subject(sjU)))
            m_Paragraphs.Add(New ParagraphInfo("author", New String(" "c, CInt(9 * _spacewidth)) & _author))
            Dim titleStr As String = _title
            If _edition IsNot Nothing AndAlso _edition.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _edition.ToArray())
            End If
            If _publication IsNot Nothing AndAlso _publication.Count > 0 Then
                titleStr &= ". -- " & String.Join(", ", _publication.ToArray())
            End If

            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("title", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _physical.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("physical", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _note.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("note", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            titleStr = Regex.Replace(String.Join("., ", _isbnissn.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("isbnissn", New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If

            titleStr = Regex.Replace(String.Join("., ", _subject.ToArray()), "\.{2,}", ".")
            If titleStr <> "" Then
                m_Paragraphs.Add(New ParagraphInfo("subject", vbCrLf & vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & titleStr))
            End If
            m_Paragraphs.Add(New ParagraphInfo("newpage", ""))
        Next

    End Sub
#End Region

#Region "Control"
    ''' <summary>
    ''' Applies the zoom box to the preview of the selected tab. "Fit" turns on AutoZoom, and
    ''' anything else is read as a percentage.
    ''' </summary>
    Private Sub tscZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscZoom.SelectedIndexChanged
        Dim preview As PrintPreviewControl = Nothing
        Select Case TabControl1.SelectedTab.Name
            Case "tabAuthor"
                preview = Preview1
            Case "tabTitle"
                preview = Preview2
            Case "tabJoinAuthor"
                preview = Preview3
            Case "tabAddTitle"
                preview = Preview4
            Case "tabSubject"
                preview = Preview5
            Case Else

        End Select

        ' Relies on the selected tab being one of the five named tabs, since preview is only set
        ' in those cases.
        If tscZoom.Text = "Fit" Then
            preview.AutoZoom = True
        Else
            preview.AutoZoom = False
            ' "75%" is trimmed to 75 and divided by 100, so Zoom becomes 0.75.
            preview.Zoom = CInt(tscZoom.Text.Trim("%"c)) / 100
        End If
    End Sub

    ''' <summary>
    ''' Font, size, style and tab changes all invalidate the selected preview. That reruns
    ''' BeginPrint, PrintPage and EndPrint, so the card is rebuilt with the new font and
    ''' _spacewidth.
    ''' </summary>
    Private Sub Style_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles tscFont.SelectedIndexChanged, tscSize.SelectedIndexChanged, tsbBold.Click, tsbItalic.Click, tsbUnderline.Click, TabControl1.SelectedIndexChanged
        ' Reprint the preview.
        Select Case TabControl1.SelectedTab.Name
            Case "tabAuthor"
                Preview1.InvalidatePreview()
            Case "tabTitle"
                Preview2.InvalidatePreview()
            Case "tabJoinAuthor"
                Preview3.InvalidatePreview()
            Case "tabAddTitle"
                Preview4.InvalidatePreview()
            Case "tabSubject"
                Preview5.InvalidatePreview()
            Case Else
        End Select
        ' On a tab switch the newly shown preview is given the current zoom setting, since each
        ' tab has its own control.
        If sender Is TabControl1 Then
            tscZoom_SelectedIndexChanged(tscZoom, New EventArgs)
        End If
    End Sub

#End Region

#Region "Printing"
    ''' <summary>
    ''' Runs at the start of every preview or print pass and sets up the state that PrintPage
    ''' consumes.
    ''' </summary>
    Private Sub PrintDoc1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc1.BeginPrint
        ' Load the fonts to use when printing.
        Dim style As FontStyle = FontStyle.Regular
        Dim chW As Single
        Dim chWlf As Single
        If tsbBold.Checked Then style = style Or FontStyle.Bold
        If tsbItalic.Checked Then style = style Or FontStyle.Italic
        If tsbUnderline.Checked Then style = style Or FontStyle.Underline

        ' Make a bitmap and calculate justification points.
        Using PrintFont As New Drawing.Font(tscFont.Text, CSng(tscSize.Text), style, GraphicsUnit.Point),
              bm As New Bitmap(1, 1), bm_gr As Drawing.Graphics = Drawing.Graphics.FromImage(bm)
            ' Half the width of "bb" gives a per-character width in which the measuring padding is
            ' shared across two glyphs.
            chW = bm_gr.MeasureString("b" & "b", PrintFont).Width / 2.0!
            ' Width of " b" minus one "b" leaves the width of a space.
            chWlf = bm_gr.MeasureString(" b", PrintFont).Width - chW
            ' For example, with b at 6 and space at 3 this is 2, so an indent of 9 widths is 18
            ' spaces. It must be set before the gen methods below build their indents.
            _spacewidth = chW / chWlf
        End Using


        ' Build the paragraphs of the selected card.
        Select Case TabControl1.SelectedTab.Name
            Case "tabAuthor"
                genAuthorCard()
            Case "tabTitle"
                genTitleCard()
            Case "tabJoinAuthor"
                genJoinAuthor()
            Case "tabAddTitle"
                genAddTitle()
            Case "tabSubject"
                genSubjectCard()
            Case Else
        End Select

        ' The count starts at 1 and grows by one for each "newpage" marker with cards after it, or each overflow. EndPrint
        ' uses it as the number of preview rows.
        m_PagesPrinted = 1
        ' Copy the ParagraphInfo objects we will print.
        m_ParagraphsToPrint = New Collection()
        ' Working on a copy leaves m_Paragraphs whole, so the next preview refresh or Print starts
        ' again from the full card list.
        For Each pinfo As ParagraphInfo In m_Paragraphs
            m_ParagraphsToPrint.Add(New ParagraphInfo(pinfo.partName, pinfo.partValue))
        Next pinfo

    End Sub

    ''' <summary>
    ''' Shows every page of the pass stacked vertically by giving the preview one row per counted
    ''' page.
    ''' </summary>
    Private Sub PrintDoc1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc1.EndPrint
        Select Case TabControl1.SelectedTab.Name
            Case "tabAuthor"
                Preview1.Rows = m_PagesPrinted
            Case "tabTitle"
                Preview2.Rows = m_PagesPrinted
            Case "tabJoinAuthor"
                Preview3.Rows = m_PagesPrinted
            Case "tabAddTitle"
                Preview4.Rows = m_PagesPrinted
            Case "tabSubject"
                Preview5.Rows = m_PagesPrinted
            Case Else
        End Select
        ' Drops the spent working list. BeginPrint creates a fresh one on the next pass.
        m_ParagraphsToPrint = Nothing
    End Sub

    ''' <summary>
    ''' Draws one card: border, hole mark, call number header, then as many paragraphs as fit, until
    ''' a "newpage" marker or a paragraph that overflows.
    ''' </summary>
    Private Sub PrintDoc1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc1.PrintPage
        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds)
        ' A 20-unit circle centred horizontally with its top 45 units above the bottom edge, drawn
        ' on every page.
        e.Graphics.DrawEllipse(Pens.Black, CInt(e.MarginBounds.Width / 2) - 10, e.MarginBounds.Height - 25 - 20, 20, 20)

        ' Load the printing font.
        Dim style As FontStyle = FontStyle.Regular
        Dim chW As Single
        Dim chWlf As Single
        If tsbBold.Checked Then style = style Or FontStyle.Bold
        If tsbItalic.Checked Then style = style Or FontStyle.Italic
        If tsbUnderline.Checked Then style = style Or FontStyle.Underline

        ' GenericTypographic measures without the default padding, which keeps the character
        ' counts in the manual line rebuild below close to the drawn width.
        Dim StringFmt As StringFormat = StringFormat.GenericTypographic
        StringFmt.Alignment = StringAlignment.Near
        StringFmt.LineAlignment = StringAlignment.Near
        ' LineLimit makes MeasureString and DrawString count only whole lines that fit, so a split
        ' falls at a line boundary.
        StringFmt.FormatFlags = StringFormatFlags.LineLimit
        StringFmt.Trimming = StringTrimming.Word

        ' Built per page from the toolbar settings. It is disposed at the end, or swapped for the
        ' small "Next page" font when a paragraph overflows.
        Dim PrintFont As New Drawing.Font(tscFont.Text, CSng(tscSize.Text), style, GraphicsUnit.Point)

        Dim pinfo As ParagraphInfo
        Dim ypos As Integer = e.MarginBounds.Top + 4
        Dim layout_size As RectangleF
        Dim text_size As SizeF
        Dim chars_fitted As Integer
        Dim lines_filled As Integer

#Region "print card header"
        ' The call number is drawn on every page that starts with work left, including each page
        ' that holds an overflow continuation.
        If m_ParagraphsToPrint.Count > 0 Then

            '---- Print CallNumber------------------------
            Dim callnumberlines As String() = _callnumber.Split(" "c)
            ' The call number starts three line heights down on the author and title tabs and four
            ' on the others. The headings on the other tabs are one line lower because the entry
            ' heading sits above the author line.
            StringFmt.FormatFlags = StringFormatFlags.NoWrap
            If TabControl1.SelectedTab.Name = "tabAuthor" OrElse TabControl1.SelectedTab.Name = "tabTitle" Then
                ypos = CInt(e.Graphics.MeasureString(vbCrLf & vbCrLf & vbCrLf, PrintFont, e.MarginBounds.Width - 8, StringFmt).Height)
            Else
                ypos = CInt(e.Graphics.MeasureString(vbCrLf & vbCrLf & vbCrLf & vbCrLf, PrintFont, e.MarginBounds.Width - 8, StringFmt).Height)
            End If
            ' Each space-separated part goes on its own line. The loop stops after the second
            ' part, so "QA76 .B45 2001" prints only "QA76" and ".B45".
            For u As Integer = 0 To callnumberlines.Length - 1
                e.Graphics.DrawString(callnumberlines(u), PrintFont, Brushes.Black, New PointF(e.MarginBounds.Left + 4, ypos))
                ypos += CInt(e.Graphics.MeasureString(callnumberlines(u), PrintFont, e.MarginBounds.Width - 8, StringFmt).Height)
                If u = 1 Then Exit For
            Next
        End If
#End Region

        ' Paragraphs restart from the top, independent of the header. The text is kept clear of
        ' the call number only by its space indent.
        ypos = e.MarginBounds.Top + 4
        While m_ParagraphsToPrint.Count > 0
            ' The VB Collection is 1-based, so item 1 is the next paragraph to print.
            pinfo = CType(m_ParagraphsToPrint(1), ParagraphInfo)
            m_ParagraphsToPrint.Remove(1)
            If pinfo.partName = "newpage" Then
                ' Counts a page only when another card follows, so a trailing marker does not add
                ' an empty preview row.
                If m_ParagraphsToPrint.Count > 0 Then m_PagesPrinted += 1 'New page hide after that
                Exit While
            End If

            ' The drawing area runs from the current position to 50 units above the bottom, which
            ' keeps the hole mark and the "Next page" note clear.
            layout_size = New RectangleF(e.MarginBounds.Left + 4, ypos, e.MarginBounds.Width - 8, e.MarginBounds.Bottom - 50 - ypos)
            ' Make sure we have a nonzero height for requesting the size to fit.
            If layout_size.Height < 1 Then layout_size.Height = 1

            '-----------------------------rebuild the address---------------
            Dim idx As Integer = 0
            Dim valueStr As String = ""
            Dim addressPart As String = pinfo.partValue
            StringFmt.FormatFlags = StringFormatFlags.NoWrap
            ' Wraps the text by hand: it measures how many characters fit on one unwrapped line,
            ' keeps them, and starts the rest on a new line with a hanging indent. Every
            ' continuation line is therefore indented in spaces rather than by word wrap.
            While addressPart.Length > 0
                ' Uses the full card height with NoWrap, so chars_fitted counts only what fits
                ' across one line.
                e.Graphics.MeasureString(addressPart, PrintFont, New SizeF(e.MarginBounds.Width - 8, e.MarginBounds.Bottom), StringFmt, chars_fitted, lines_filled)
                valueStr &= addressPart.Substring(0, chars_fitted)
                ' The remainder is trimmed before the indent is added, so leading spaces from the
                ' break point do not widen the indent.
                If chars_fitted < addressPart.Length Then
                    ' Only the first break of the title paragraph on the title and added-author
                    ' tabs uses the 13 indent. All other breaks use 9.
                    If (TabControl1.SelectedTab.Name = "tabTitle" OrElse TabControl1.SelectedTab.Name = "tabJoinAuthor") AndAlso pinfo.partName = "title" AndAlso idx = 0 Then
                        addressPart = vbCrLf & New String(" "c, CInt(13 * _spacewidth)) & addressPart.Substring(chars_fitted).Trim()
                    Else
                        addressPart = vbCrLf & New String(" "c, CInt(9 * _spacewidth)) & addressPart.Substring(chars_fitted).Trim()
                    End If
                Else
                    addressPart = ""
                End If
                idx += 1
            End While

            ' The rebuilt text with its inserted breaks replaces the original. A remainder pushed
            ' back for the next page is rebuilt again there.
            pinfo.partValue = valueStr
            '----------------------------------------------------------------
            StringFmt.FormatFlags = StringFormatFlags.LineLimit
            ' Measures what fits in the remaining height. chars_fitted below the text length means
            ' the paragraph must be split.
            text_size = e.Graphics.MeasureString(pinfo.partValue, PrintFont, New SizeF(layout_size.Width, layout_size.Height), StringFmt, chars_fitted, lines_filled)

            If chars_fitted > 0 Then
                ' Display this part of the paragraph.
                e.Graphics.DrawString(pinfo.partValue, PrintFont, Brushes.Black, layout_size, StringFmt)
                ypos += CInt(text_size.Height)
            End If
            ' The leftover text goes back to the front of the list, which sets HasMorePages below,
            ' and the page count grows by one.
            If chars_fitted < Len(pinfo.partValue) Then
                ' We did not consume the whole paragraph.
                ' Save the part we could not consume.
                pinfo.partValue = pinfo.partValue.Substring(chars_fitted)

                ' Put the result back in the to-print list.
                m_ParagraphsToPrint.Add(pinfo, , 1)

                ' We are finished for now.
                m_PagesPrinted += 1
                ' Switches to a fixed small font for the overflow note. The new font is disposed
                ' after the loop in place of the print font.
                PrintFont.Dispose()
                PrintFont = New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point)
                text_size = e.Graphics.MeasureString("Next page >>", PrintFont)
                ' The note is placed from the right and bottom edges of the card, 20 units in from
                ' each, by subtracting its measured size.
                e.Graphics.DrawString("Next page >>", PrintFont, Brushes.Black, New PointF(e.MarginBounds.Width - 20 - text_size.Width, e.MarginBounds.Height - 20 - text_size.Height))
                Exit While
            End If
        End While

        ' HasMorePages stays true while anything is queued. That covers both an overflowing
        ' paragraph and the cards after a "newpage" marker.
        PrintFont.Dispose()
        ' See whether there are more pages.
        e.HasMorePages = (m_ParagraphsToPrint.Count > 0)

    End Sub

    ''' <summary>
    ''' Sends the current tab's card to the printer. m_Paragraphs is only set after BeginPrint has
    ''' run once for a preview, and Print runs the full pass again for the tab selected at that
    ''' moment.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        ' Print the document.
        If m_Paragraphs IsNot Nothing AndAlso m_Paragraphs.Count > 0 Then
            PrintDoc1.Print()
        End If
    End Sub
#End Region

End Class
