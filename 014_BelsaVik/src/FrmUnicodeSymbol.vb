''' <summary>
''' A dialog that lets the user pick one character from a named Unicode block. The constructor
''' builds two lists of hexadecimal code-point ranges, a full catalogue and a shorter subset, and
''' binds one of them to cmbSymbol according to chkRecent. Selecting a block refills lsbSymbol with
''' every code point in its range, and lsbSymbol_DrawItem paints each entry centred. Confirming by
''' button or double-click stores the selected character in getSymbol and closes with OK. Cancel
''' leaves getSymbol untouched, so its value only means something after an OK result.
''' </summary>
Public NotInheritable Class FrmUnicodeSymbol

#Region "Variable"
    ''' <summary>
    ''' Full block catalogue in ascending code order, bound when chkRecent is unchecked; code points
    ''' outside every listed range can never be offered.
    ''' </summary>
    Private CharSets As List(Of CharSet)
    ''' <summary>
    ''' Shorter list of seven blocks bound when chkRecent is checked; its entries are separate
    ''' CharSet instances with the same names and ranges as their CharSets counterparts, and nothing
    ''' in this class adds to it.
    ''' </summary>
    Private CharRecent As List(Of CharSet)
    ''' <summary>
    ''' Auto-implemented read-only property, written only through its backing field _getSymbol in
    ''' btnSuccess_Click; it stays Nothing until a symbol is confirmed.
    ''' </summary>
    Public ReadOnly Property getSymbol As String
#End Region

#Region "Procedure"

    ''' <summary>
    ''' InitializeComponent must run first because chkRecent and cmbSymbol, used at the end of this
    ''' constructor, are created there.
    ''' </summary>
    Sub New()
        InitializeComponent()

        CharSets = New List(Of CharSet)
        ' RankA and RankB are inclusive bounds written as hex digits with no prefix;
        ' cmbSymbol_SelectedIndexChanged prepends "&h" before converting, so each value must be
        ' valid hexadecimal.
        CharSets.Add(New CharSet With {.Name = "Basic Latin", .RankA = "0000", .RankB = "007F"})
        CharSets.Add(New CharSet With {.Name = "Latin-1 Supplement", .RankA = "0080", .RankB = "00FF"})
        CharSets.Add(New CharSet With {.Name = "Latin Extended-A", .RankA = "0100", .RankB = "017F"})
        CharSets.Add(New CharSet With {.Name = "Latin Extended-B", .RankA = "0180", .RankB = "024F"})
        CharSets.Add(New CharSet With {.Name = "IPA Extensions", .RankA = "0250", .RankB = "02AF"})
        CharSets.Add(New CharSet With {.Name = "Spacing Modifier Letters", .RankA = "02B0", .RankB = "02FF"})
        CharSets.Add(New CharSet With {.Name = "Combining Diacritical Marks", .RankA = "0300", .RankB = "036F"})
        CharSets.Add(New CharSet With {.Name = "Greek", .RankA = "0370", .RankB = "03FF"})
        CharSets.Add(New CharSet With {.Name = "Cyrillic", .RankA = "0400", .RankB = "04FF"})
        CharSets.Add(New CharSet With {.Name = "Armenian", .RankA = "0530", .RankB = "058F"})
        CharSets.Add(New CharSet With {.Name = "Hebrew", .RankA = "0590", .RankB = "05FF"})
        CharSets.Add(New CharSet With {.Name = "Arabic", .RankA = "0600", .RankB = "06FF"})
        CharSets.Add(New CharSet With {.Name = "Syriac", .RankA = "0700", .RankB = "074F"})
        CharSets.Add(New CharSet With {.Name = "Thaana", .RankA = "0780", .RankB = "07BF"})
        CharSets.Add(New CharSet With {.Name = "Devanagari", .RankA = "0900", .RankB = "097F"})
        CharSets.Add(New CharSet With {.Name = "Bengali", .RankA = "0980", .RankB = "09FF"})
        CharSets.Add(New CharSet With {.Name = "Gurmukhi", .RankA = "0A00", .RankB = "0A7F"})
        CharSets.Add(New CharSet With {.Name = "Gujarati", .RankA = "0A80", .RankB = "0AFF"})
        CharSets.Add(New CharSet With {.Name = "Oriya", .RankA = "0B00", .RankB = "0B7F"})
        CharSets.Add(New CharSet With {.Name = "Tamil", .RankA = "0B80", .RankB = "0BFF"})
        CharSets.Add(New CharSet With {.Name = "Telugu", .RankA = "0C00", .RankB = "0C7F"})
        CharSets.Add(New CharSet With {.Name = "Kannada", .RankA = "0C80", .RankB = "0CFF"})
        CharSets.Add(New CharSet With {.Name = "Malayalam", .RankA = "0D00", .RankB = "0D7F"})
        CharSets.Add(New CharSet With {.Name = "Sinhala", .RankA = "0D80", .RankB = "0DFF"})
        CharSets.Add(New CharSet With {.Name = "Thai", .RankA = "0E00", .RankB = "0E7F"})
        CharSets.Add(New CharSet With {.Name = "Lao", .RankA = "0E80", .RankB = "0EFF"})
        CharSets.Add(New CharSet With {.Name = "Tibetan", .RankA = "0F00", .RankB = "0FFF"})
        CharSets.Add(New CharSet With {.Name = "Myanmar", .RankA = "1000", .RankB = "109F"})
        CharSets.Add(New CharSet With {.Name = "Georgian", .RankA = "10A0", .RankB = "10FF"})
        CharSets.Add(New CharSet With {.Name = "Hangul Jamo", .RankA = "1100", .RankB = "11FF"})
        CharSets.Add(New CharSet With {.Name = "Ethiopic", .RankA = "1200", .RankB = "137F"})
        CharSets.Add(New CharSet With {.Name = "Cherokee", .RankA = "13A0", .RankB = "13FF"})
        CharSets.Add(New CharSet With {.Name = "Unified Canadian Aboriginal Syllabics", .RankA = "1400", .RankB = "167F"})
        CharSets.Add(New CharSet With {.Name = "Ogham", .RankA = "1680", .RankB = "169F"})
        CharSets.Add(New CharSet With {.Name = "Runic", .RankA = "16A0", .RankB = "16FF"})
        CharSets.Add(New CharSet With {.Name = "Khmer", .RankA = "1780", .RankB = "17FF"})
        CharSets.Add(New CharSet With {.Name = "Mongolian", .RankA = "1800", .RankB = "18AF"})
        CharSets.Add(New CharSet With {.Name = "Latin Extended Additional", .RankA = "1E00", .RankB = "1EFF"})
        CharSets.Add(New CharSet With {.Name = "Greek Extended", .RankA = "1F00", .RankB = "1FFF"})
        CharSets.Add(New CharSet With {.Name = "General Punctuation", .RankA = "2000", .RankB = "206F"})
        CharSets.Add(New CharSet With {.Name = "Superscripts and Subscripts", .RankA = "2070", .RankB = "209F"})
        CharSets.Add(New CharSet With {.Name = "Currency Symbols", .RankA = "20A0", .RankB = "20CF"})
        CharSets.Add(New CharSet With {.Name = "Combining Marks for Symbols", .RankA = "20D0", .RankB = "20FF"})
        CharSets.Add(New CharSet With {.Name = "Letterlike Symbols", .RankA = "2100", .RankB = "214F"})
        CharSets.Add(New CharSet With {.Name = "Number Forms", .RankA = "2150", .RankB = "218F"})
        CharSets.Add(New CharSet With {.Name = "Arrows", .RankA = "2190", .RankB = "21FF"})
        CharSets.Add(New CharSet With {.Name = "Mathematical Operators", .RankA = "2200", .RankB = "22FF"})
        CharSets.Add(New CharSet With {.Name = "Miscellaneous Technical", .RankA = "2300", .RankB = "23FF"})
        CharSets.Add(New CharSet With {.Name = "Control Pictures", .RankA = "2400", .RankB = "243F"})
        CharSets.Add(New CharSet With {.Name = "Optical Character Recognition", .RankA = "2440", .RankB = "245F"})
        CharSets.Add(New CharSet With {.Name = "Enclosed Alphanumerics", .RankA = "2460", .RankB = "24FF"})
        CharSets.Add(New CharSet With {.Name = "Box Drawing", .RankA = "2500", .RankB = "257F"})
        CharSets.Add(New CharSet With {.Name = "Block Elements", .RankA = "2580", .RankB = "259F"})
        CharSets.Add(New CharSet With {.Name = "Geometric Shapes", .RankA = "25A0", .RankB = "25FF"})
        CharSets.Add(New CharSet With {.Name = "Miscellaneous Symbols", .RankA = "2600", .RankB = "26FF"})
        CharSets.Add(New CharSet With {.Name = "Dingbats", .RankA = "2700", .RankB = "27BF"})
        CharSets.Add(New CharSet With {.Name = "Braille Patterns", .RankA = "2800", .RankB = "28FF"})
        CharSets.Add(New CharSet With {.Name = "CJK Radicals Supplement", .RankA = "2E80", .RankB = "2EFF"})
        CharSets.Add(New CharSet With {.Name = "Kangxi Radicals", .RankA = "2F00", .RankB = "2FDF"})
        CharSets.Add(New CharSet With {.Name = "Ideographic Description Characters", .RankA = "2FF0", .RankB = "2FFF"})
        CharSets.Add(New CharSet With {.Name = "CJK Symbols and Punctuation", .RankA = "3000", .RankB = "303F"})
        CharSets.Add(New CharSet With {.Name = "Hiragana", .RankA = "3040", .RankB = "309F"})
        CharSets.Add(New CharSet With {.Name = "Katakana", .RankA = "30A0", .RankB = "30FF"})
        CharSets.Add(New CharSet With {.Name = "Bopomofo", .RankA = "3100", .RankB = "312F"})
        CharSets.Add(New CharSet With {.Name = "Hangul Compatibility Jamo", .RankA = "3130", .RankB = "318F"})
        CharSets.Add(New CharSet With {.Name = "Kanbun", .RankA = "3190", .RankB = "319F"})
        CharSets.Add(New CharSet With {.Name = "Bopomofo Extended", .RankA = "31A0", .RankB = "31BF"})
        CharSets.Add(New CharSet With {.Name = "Enclosed CJK Letters and Months", .RankA = "3200", .RankB = "32FF"})
        CharSets.Add(New CharSet With {.Name = "CJK Compatibility", .RankA = "3300", .RankB = "33FF"})
        CharSets.Add(New CharSet With {.Name = "CJK Unified Ideographs Extension A", .RankA = "3400", .RankB = "4DB5"})
        CharSets.Add(New CharSet With {.Name = "CJK Unified Ideographs", .RankA = "4E00", .RankB = "9FFF"})
        CharSets.Add(New CharSet With {.Name = "Yi Syllables", .RankA = "A000", .RankB = "A48F"})
        CharSets.Add(New CharSet With {.Name = "Yi Radicals", .RankA = "A490", .RankB = "A4CF"})
        CharSets.Add(New CharSet With {.Name = "Hangul Syllables", .RankA = "AC00", .RankB = "D7A3"})
        CharSets.Add(New CharSet With {.Name = "High Surrogates", .RankA = "D800", .RankB = "DB7F"})
        CharSets.Add(New CharSet With {.Name = "High Private Use Surrogates", .RankA = "DB80", .RankB = "DBFF"})
        CharSets.Add(New CharSet With {.Name = "Low Surrogates", .RankA = "DC00", .RankB = "DFFF"})
        CharSets.Add(New CharSet With {.Name = "Private Use", .RankA = "E000", .RankB = "F8FF"})
        CharSets.Add(New CharSet With {.Name = "CJK Compatibility Ideographs", .RankA = "F900", .RankB = "FAFF"})
        CharSets.Add(New CharSet With {.Name = "Alphabetic Presentation Forms", .RankA = "FB00", .RankB = "FB4F"})
        CharSets.Add(New CharSet With {.Name = "Arabic Presentation Forms-A", .RankA = "FB50", .RankB = "FDFF"})
        CharSets.Add(New CharSet With {.Name = "Combining Half Marks", .RankA = "FE20", .RankB = "FE2F"})
        CharSets.Add(New CharSet With {.Name = "CJK Compatibility Forms", .RankA = "FE30", .RankB = "FE4F"})
        CharSets.Add(New CharSet With {.Name = "Small Form Variants", .RankA = "FE50", .RankB = "FE6F"})
        CharSets.Add(New CharSet With {.Name = "Arabic Presentation Forms-B", .RankA = "FE70", .RankB = "FEFE"})
        ' Equal bounds are valid: the For loop in cmbSymbol_SelectedIndexChanged runs once and
        ' lists the single character FEFF.
        CharSets.Add(New CharSet With {.Name = "Specials", .RankA = "FEFF", .RankB = "FEFF"})
        CharSets.Add(New CharSet With {.Name = "Halfwidth and Fullwidth Forms", .RankA = "FF00", .RankB = "FFEF"})
        ' The upper bound stops at FFFD, so FFFE and FFFF are never listed.
        CharSets.Add(New CharSet With {.Name = "Specials ", .RankA = "FFF0", .RankB = "FFFD"})

        CharRecent = New List(Of CharSet)
        CharRecent.Add(New CharSet With {.Name = "Latin-1 Supplement", .RankA = "0080", .RankB = "00FF"})
        CharRecent.Add(New CharSet With {.Name = "Greek", .RankA = "0370", .RankB = "03FF"})
        CharRecent.Add(New CharSet With {.Name = "Cyrillic", .RankA = "0400", .RankB = "04FF"})
        CharRecent.Add(New CharSet With {.Name = "Currency Symbols", .RankA = "20A0", .RankB = "20CF"})
        CharRecent.Add(New CharSet With {.Name = "Letterlike Symbols", .RankA = "2100", .RankB = "214F"})
        CharRecent.Add(New CharSet With {.Name = "Number Forms", .RankA = "2150", .RankB = "218F"})
        CharRecent.Add(New CharSet With {.Name = "Mathematical Operators", .RankA = "2200", .RankB = "22FF"})

        ' Checked here reflects the state set in the designer; chkRecent_CheckedChanged repeats
        ' this binding for later changes, and binding a data source makes the combo select its
        ' first block, which fills lsbSymbol.
        If chkRecent.Checked Then
            Me.cmbSymbol.DataSource = CharRecent
            Me.cmbSymbol.DisplayMember = "Name"
        Else
            Me.cmbSymbol.DataSource = CharSets
            Me.cmbSymbol.DisplayMember = "Name"
        End If

    End Sub

    ''' <summary>
    ''' Plain record for one block; Name is what the combo box shows through DisplayMember, and the
    ''' two bounds are parsed only when the block is selected.
    ''' </summary>
    Private Class CharSet
        Public Property Name As String
        Public Property RankA As String
        Public Property RankB As String
    End Class
#End Region

#Region "Event"
    Private Sub cmbSymbol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSymbol.SelectedIndexChanged
        ' SelectedItem is Nothing while the data source is cleared, as in
        ' chkRecent_CheckedChanged; returning here leaves the previous characters in the list.
        If Me.cmbSymbol.SelectedItem Is Nothing Then Return

        ' Clearing first means the list holds exactly one block at a time instead of accumulating.
        Me.lsbSymbol.Items.Clear()

        Dim CS As CharSet = DirectCast(cmbSymbol.SelectedItem, CharSet)
        ' Example: "&h" & "0370" converts to 880 and "&h" & "03FF" to 1023, so the Greek block
        ' adds 1023 − 880 + 1 = 144 characters; the CJK Unified Ideographs block, 4E00 to 9FFF,
        ' adds 20992 items one at a time.
        Dim Rank1 As Integer = CInt("&h" & CS.RankA)
        Dim Rank2 As Integer = CInt("&h" & CS.RankB)
        For i As Integer = Rank1 To Rank2
            ' ChrW turns each integer into a Char, so the items are Char values; every listed
            ' bound lies between 0 and FFFD, inside the range ChrW accepts.
            lsbSymbol.Items.Add(ChrW(i))
        Next

        CS = Nothing
    End Sub

    Private Sub lsbSymbol_DoubleClick(sender As Object, e As EventArgs) Handles lsbSymbol.DoubleClick
        ' Reuses the confirm logic so a double-click acts like the OK button; btnSuccess_Click
        ' ignores its sender and event arguments, so passing Nothing is harmless.
        btnSuccess_Click(Nothing, New EventArgs)
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        ' With nothing selected the dialog stays open and getSymbol keeps its previous value.
        If Me.lsbSymbol.SelectedItems.Count = 0 Then Return

        ' Only the first selected item is used, so even a multi-selection returns one character;
        ' the Char is widened to the String property type.
        Me._getSymbol = CChar(Me.lsbSymbol.SelectedItems(0))
        ' Setting DialogResult on a form shown modally closes it and makes ShowDialog return this
        ' value.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without touching getSymbol, so a caller must check the result before reading it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lsbSymbol_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lsbSymbol.DrawItem
        e.DrawBackground()
        ' Grid-fitted ClearType text and high-quality smoothing are applied per item, since each
        ' DrawItem call gets its own Graphics state.
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' Centring both ways places the glyph in the middle of the item rectangle whatever its
        ' width or height.
        Dim S As StringFormat = New StringFormat With {.Alignment = StringAlignment.Center, _
                                                       .LineAlignment = StringAlignment.Center}

        ' DrawBackground has already painted the highlight for a selected item, so the glyph is
        ' drawn white to stay readable on it and black otherwise.
        If (e.State And DrawItemState.[Selected]) = DrawItemState.[Selected] Then
            e.Graphics.DrawString(lsbSymbol.Items(e.Index).ToString, lsbSymbol.Font, Brushes.White, e.Bounds, S)
        Else
            e.Graphics.DrawString(lsbSymbol.Items(e.Index).ToString, lsbSymbol.Font, Brushes.Black, e.Bounds, S)
        End If
        ' A new StringFormat is created for every item drawn, so it is disposed here to release it
        ' each time.
        S.Dispose()

    End Sub

    Private Sub chkRecent_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecent.CheckedChanged
        ' Unbinding before rebinding avoids switching the combo box between two bound lists
        ' directly; while it is Nothing, cmbSymbol_SelectedIndexChanged returns early because no
        ' item is selected.
        Me.cmbSymbol.DataSource = Nothing
        If chkRecent.Checked Then
            Me.cmbSymbol.DataSource = CharRecent
            ' DisplayMember is set again after each new binding so the combo keeps showing Name
            ' instead of the item type's default text.
            Me.cmbSymbol.DisplayMember = "Name"
        Else
            Me.cmbSymbol.DataSource = CharSets
            Me.cmbSymbol.DisplayMember = "Name"
        End If

    End Sub

#End Region

End Class
