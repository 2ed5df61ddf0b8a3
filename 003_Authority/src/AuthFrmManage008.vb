''' <summary>
''' A dialog that splits a 40-character fixed-position control string into one grid row per
''' character position, so each coded position can be changed by picking from a menu of allowed
''' codes. The constructor stores the string and calls setTag008, which builds a lookup table of
''' allowed codes per position, parses the string into dt_008 and copies those rows into grdData.
''' Clicking the data column of a row fills mnuInd with that position's codes, and choosing one
''' writes the code into the row's realdata cell. btnOK concatenates every realdata cell in grid
''' order into ReturnTag and sets DialogResult to OK. The input string must have at least 40
''' characters, and every parsed position must hold a code listed for it, or setTag008 throws.
''' </summary>
Public Class AuthFrmManage008

    Private strSQL As String
    Private dt As DataTable
    Private _ldr As String
    Private succ As Boolean

    Private dt_06 As DataTable
    ''' <summary>
    ''' Holds one parsed row per position group (22 rows), keeping a readable description in "data"
    ''' and the raw characters in "realdata"; it is rebuilt on each setTag008 call.
    ''' </summary>
    Private dt_008 As DataTable
    ''' <summary>
    ''' Lookup of allowed codes, keyed by position label in "character" with the single code letter
    ''' in "symbol"; it is used both to describe the parsed values and to fill the code menu.
    ''' </summary>
    Private dt_detail As DataTable

    ''' <summary>
    ''' The string being edited, as given to the constructor; it is only read, so edits live in the
    ''' grid until OK is pressed.
    ''' </summary>
    Private TagContent As String
    ''' <summary>
    ''' Stays Nothing until btnOK runs, so a caller that closes with Cancel gets Nothing from
    ''' ReturnTag.
    ''' </summary>
    Private ReturnTagContent As String
    Private dict As Dictionary(Of String, String)

    Public Sub New(ByVal tag_008 As String)

        ' This call is required by the designer.
        InitializeComponent()
        TagContent = tag_008
        setTag008()
    End Sub

    ''' <summary>
    ''' Exposes the rebuilt string only after OK; it reads the field and does not re-read the grid.
    ''' </summary>
    Public ReadOnly Property ReturnTag As String
        Get
            Return ReturnTagContent
        End Get
    End Property


    Public Property LeaderData() As String
        Get
            Return _ldr
        End Get
        Set(ByVal value As String)
            ' setTag008 parses TagContent, not this value, so assigning LeaderData discards any
            ' codes already chosen in the grid and shows the constructor's string again.
            _ldr = value
            ' This rebuilds both tables from TagContent and replaces the rows in grdData.
            setTag008()
        End Set
    End Property

    ''' <summary>
    ''' Sets the window, group box and button captions through getMessage each time the form is
    ''' refreshed, so the texts follow whatever getMessage returns.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Me.Text = getMessage("จัดการเขตข้อมูล 008")
        grp008.Text = getMessage("ข้อมูลควบคุม")
        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")
    End Sub

    ''' <summary>
    ''' Parses TagContent into rows, fills grdData and shades it. The label column names the
    ''' positions; the offsets passed to Substring match these labels, so the 22 rows cover
    ''' 6+12+10+6+4+2 = 40 characters.
    ''' </summary>
    Private Sub setTag008()

        ' Tables are created fresh on each call, so calling again does not duplicate rows.
        dt_008 = New DataTable("dt_008")
        dt_008.Columns.Add("character", GetType(String))
        dt_008.Columns.Add("descript", GetType(String))
        dt_008.Columns.Add("data", GetType(String))
        dt_008.Columns.Add("realdata", GetType(String))
        dt_008.Columns.Add("flag", GetType(String))

        dt_detail = New DataTable("dt_detail")
        dt_detail.Columns.Add("character", GetType(String))
        dt_detail.Columns.Add("data", GetType(String))
        dt_detail.Columns.Add("symbol", GetType(String))

        ' Each position's list ends with "|", and several include "#" or "n", so filler characters
        ' still get a description when looked up below.
        dt_detail.Rows.Add(New Object() {"06", "# - Not subdivided geographically", "#"})
        dt_detail.Rows.Add(New Object() {"06", "d - Subdivided geographically-direct", "d"})
        dt_detail.Rows.Add(New Object() {"06", "i - Subdivided geographically-indirect", "i"})
        dt_detail.Rows.Add(New Object() {"06", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"06", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"07", "a - International standard", "a"})
        dt_detail.Rows.Add(New Object() {"07", "b - National standard", "b"})
        dt_detail.Rows.Add(New Object() {"07", "c - National library association standard", "c"})
        dt_detail.Rows.Add(New Object() {"07", "d - National library or bibliographic agency standard", "d"})
        dt_detail.Rows.Add(New Object() {"07", "e - Local standard", "e"})
        dt_detail.Rows.Add(New Object() {"07", "f - Standard of unknown origin", "f"})
        dt_detail.Rows.Add(New Object() {"07", "g - Conventional romanization or conventional form of name in language of cataloging agency", "g"})
        dt_detail.Rows.Add(New Object() {"07", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"07", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"08", "# - No information provided", "#"})
        dt_detail.Rows.Add(New Object() {"08", "b - English and French", "b"})
        dt_detail.Rows.Add(New Object() {"08", "e - English only", "e"})
        dt_detail.Rows.Add(New Object() {"08", "f - French only", "f"})
        dt_detail.Rows.Add(New Object() {"08", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"09", "a - Established heading", "a"})
        dt_detail.Rows.Add(New Object() {"09", "b - Untraced reference", "b"})
        dt_detail.Rows.Add(New Object() {"09", "c - Traced reference", "c"})
        dt_detail.Rows.Add(New Object() {"09", "d - Subdivision", "d"})
        dt_detail.Rows.Add(New Object() {"09", "e - Node label", "e"})
        dt_detail.Rows.Add(New Object() {"09", "f - Established heading and subdivision", "f"})
        dt_detail.Rows.Add(New Object() {"09", "g - Reference and subdivision", "g"})
        dt_detail.Rows.Add(New Object() {"09", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"10", "a - Earlier rules", "a"})
        dt_detail.Rows.Add(New Object() {"10", "b - AACR 1", "b"})
        dt_detail.Rows.Add(New Object() {"10", "c - AACR 2", "c"})
        dt_detail.Rows.Add(New Object() {"10", "d - AACR 2 compatible heading", "d"})
        dt_detail.Rows.Add(New Object() {"10", "z - Other", "z"})
        dt_detail.Rows.Add(New Object() {"10", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"10", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"11", "a - Library of Congress Subject Headings", "a"})
        dt_detail.Rows.Add(New Object() {"11", "b - LC subject headings for children's literature", "b"})
        dt_detail.Rows.Add(New Object() {"11", "c - Medical Subject Headings", "c"})
        dt_detail.Rows.Add(New Object() {"11", "d - National Agricultural Library subject authority file", "d"})
        dt_detail.Rows.Add(New Object() {"11", "k - Canadian Subject Headings", "k"})
        dt_detail.Rows.Add(New Object() {"11", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"11", "r - Art and Architecture Thesaurus", "r"})
        dt_detail.Rows.Add(New Object() {"11", "s - Sears List of Subject Heading", "s"})
        dt_detail.Rows.Add(New Object() {"11", "v - Répertoire de vedettes-matière", "v"})
        dt_detail.Rows.Add(New Object() {"11", "z - Other", "z"})
        dt_detail.Rows.Add(New Object() {"11", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"12", "a - Monographic series", "a"})
        dt_detail.Rows.Add(New Object() {"12", "b - Multipart item", "b"})
        dt_detail.Rows.Add(New Object() {"12", "c - Series-like phrase", "c"})
        dt_detail.Rows.Add(New Object() {"12", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"12", "z - Other", "z"})
        dt_detail.Rows.Add(New Object() {"12", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"13", "a - Numbered", "a"})
        dt_detail.Rows.Add(New Object() {"13", "b - Unnumbered", "b"})
        dt_detail.Rows.Add(New Object() {"13", "c - Numbering varies", "c"})
        dt_detail.Rows.Add(New Object() {"13", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"13", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"14", "a - Appropriate", "a"})
        dt_detail.Rows.Add(New Object() {"14", "b - Not appropriate", "b"})
        dt_detail.Rows.Add(New Object() {"14", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"15", "a - Appropriate", "a"})
        dt_detail.Rows.Add(New Object() {"15", "b - Not appropriate", "b"})
        dt_detail.Rows.Add(New Object() {"15", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"16", "a - Appropriate", "a"})
        dt_detail.Rows.Add(New Object() {"16", "b - Not appropriate", "b"})
        dt_detail.Rows.Add(New Object() {"16", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"17", "a - Topical", "a"})
        dt_detail.Rows.Add(New Object() {"17", "b - Form", "b"})
        dt_detail.Rows.Add(New Object() {"17", "c - Chronological", "c"})
        dt_detail.Rows.Add(New Object() {"17", "d - Geographic", "d"})
        dt_detail.Rows.Add(New Object() {"17", "e - Language", "e"})
        dt_detail.Rows.Add(New Object() {"17", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"17", "| - No attempt to code", "|"})
        ' Ranges such as "18-27" use one label for the whole block, and the menu offers only
        ' whole-block fill characters.
        dt_detail.Rows.Add(New Object() {"18-27", "# - Undefined", "#"})
        dt_detail.Rows.Add(New Object() {"18-27", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"28", "# - Not a government agency", "#"})
        dt_detail.Rows.Add(New Object() {"28", "a - Autonomous or semi-autonomous component", "a"})
        dt_detail.Rows.Add(New Object() {"28", "c - Multilocal", "c"})
        dt_detail.Rows.Add(New Object() {"28", "f - Federal/national", "f"})
        dt_detail.Rows.Add(New Object() {"28", "i - International intergovernmental", "i"})
        dt_detail.Rows.Add(New Object() {"28", "l - Local", "l"})
        dt_detail.Rows.Add(New Object() {"28", "m - Multistate", "m"})
        dt_detail.Rows.Add(New Object() {"28", "o - Government agency-type undetermined", "o"})
        dt_detail.Rows.Add(New Object() {"28", "s - State, provincial, territorial, dependent, etc.", "s"})
        dt_detail.Rows.Add(New Object() {"28", "u - Unknown if heading is government agency", "u"})
        dt_detail.Rows.Add(New Object() {"28", "z - Other", "z"})
        dt_detail.Rows.Add(New Object() {"28", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"29", "a - Tracings are consistent with the heading", "a"})
        dt_detail.Rows.Add(New Object() {"29", "b - Tracings are not necessarily consistent with the heading", "b"})
        dt_detail.Rows.Add(New Object() {"29", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"29", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"30", "# - Undefined", "#"})
        dt_detail.Rows.Add(New Object() {"30", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"31", "a - Record can be used", "a"})
        dt_detail.Rows.Add(New Object() {"31", "b - Record is being updated", "b"})
        dt_detail.Rows.Add(New Object() {"31", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"32", "a - Differentiated personal name", "a"})
        dt_detail.Rows.Add(New Object() {"32", "b - Undifferentiated personal name", "b"})
        dt_detail.Rows.Add(New Object() {"32", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"32", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"33", "a - Fully established", "a"})
        dt_detail.Rows.Add(New Object() {"33", "b - Memorandum", "b"})
        dt_detail.Rows.Add(New Object() {"33", "c - Provisional", "c"})
        dt_detail.Rows.Add(New Object() {"33", "d - Preliminary", "d"})
        dt_detail.Rows.Add(New Object() {"33", "n - Not applicable", "n"})
        dt_detail.Rows.Add(New Object() {"33", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"34-37", "# - Undefined", "#"})
        dt_detail.Rows.Add(New Object() {"34-37", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"38", "# - Not modified", "#"})
        dt_detail.Rows.Add(New Object() {"38", "s - Shortened", "s"})
        dt_detail.Rows.Add(New Object() {"38", "x - Missing characters", "x"})
        dt_detail.Rows.Add(New Object() {"38", "| - No attempt to code", "|"})
        dt_detail.Rows.Add(New Object() {"39", "# - National bibliographic agency", "#"})
        dt_detail.Rows.Add(New Object() {"39", "c - Cooperative cataloging program", "c"})
        dt_detail.Rows.Add(New Object() {"39", "d - Other", "d"})
        dt_detail.Rows.Add(New Object() {"39", "u - Unknown", "u"})
        dt_detail.Rows.Add(New Object() {"39", "| - No attempt to code", "|"})

        ' The six-character date block is copied as is with no lookup. Its label has no entry in
        ' dt_detail, so clicking it later opens an empty menu and it can't be changed here.
        dt_008.Rows.Add(New Object() {"00-05", "Date entered on file", TagContent.Substring(0, 6).ToString(), TagContent.Substring(0, 6).ToString(), "0"})
        Dim dr() As DataRow
        Dim strCut As String = ""
        ' Builds a DataTable.Select filter on position and code, for example position 06 holding
        ' "d" gives "character='06' and symbol = 'd' ".
        strCut = "character='06' and symbol = '" + TagContent.Substring(6, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        ' dr(0) takes the first match; if the character at this position isn't one of the listed
        ' codes, Select returns an empty array and this throws IndexOutOfRangeException, aborting
        ' the whole parse.
        dt_008.Rows.Add(New Object() {"06", "Direct or indirect geographic subdivision", dr(0)(1).ToString, TagContent.Substring(6, 1).ToString, "1"})
        strCut = "character='07' and symbol = '" + TagContent.Substring(7, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"07", "Romanization scheme", dr(0)(1).ToString, TagContent.Substring(7, 1).ToString, "1"})
        strCut = "character='08' and symbol = '" + TagContent.Substring(8, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"08", "Language of catalog", dr(0)(1).ToString, TagContent.Substring(8, 1).ToString, "1"})
        strCut = "character='09' and symbol = '" + TagContent.Substring(9, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"09", "Kind of record", dr(0)(1).ToString, TagContent.Substring(9, 1).ToString, "1"})
        strCut = "character='10' and symbol = '" + TagContent.Substring(10, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"10", "Descriptive cataloging rules", dr(0)(1).ToString, TagContent.Substring(10, 1).ToString, "1"})
        strCut = "character='11' and symbol = '" + TagContent.Substring(11, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"11", "Subject heading system/thesaurus", dr(0)(1).ToString, TagContent.Substring(11, 1).ToString, "1"})
        strCut = "character='12' and symbol = '" + TagContent.Substring(12, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        ' From here on the rows are added with four values, so the "flag" column is left without a
        ' value for positions 12 to 39.
        dt_008.Rows.Add(New Object() {"12", "Type of series", dr(0)(1).ToString, TagContent.Substring(12, 1).ToString})
        strCut = "character='13' and symbol = '" + TagContent.Substring(13, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"13", "Numbered or unnumbered series", dr(0)(1).ToString, TagContent.Substring(13, 1).ToString})
        strCut = "character='14' and symbol = '" + TagContent.Substring(14, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"14", "Heading use-main or added entry", dr(0)(1).ToString, TagContent.Substring(14, 1).ToString})
        strCut = "character='15' and symbol = '" + TagContent.Substring(15, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"15", "Heading use-subject added entry", dr(0)(1).ToString, TagContent.Substring(15, 1).ToString})
        strCut = "character='16' and symbol = '" + TagContent.Substring(16, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"16", "Heading use-series added entry", dr(0)(1).ToString, TagContent.Substring(16, 1).ToString})
        strCut = "character='17' and symbol = '" + TagContent.Substring(17, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"17", "Type of subject subdivision", dr(0)(1).ToString, TagContent.Substring(17, 1).ToString})
        ' Only the first character of the block (offset 18) picks the description, while realdata
        ' keeps all ten characters, for example "##########".
        strCut = "character='18-27' and symbol = '" + TagContent.Substring(18, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"18-27", "Undefined character positions", dr(0)(1).ToString, TagContent.Substring(18, 10).ToString})
        strCut = "character='28' and symbol = '" + TagContent.Substring(28, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"28", "Type of government agency", dr(0)(1).ToString, TagContent.Substring(28, 1).ToString})
        strCut = "character='29' and symbol = '" + TagContent.Substring(29, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"29", "Reference evaluation", dr(0)(1).ToString, TagContent.Substring(29, 1).ToString})
        strCut = "character='30' and symbol = '" + TagContent.Substring(30, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"30", "Undefined character position", dr(0)(1).ToString, TagContent.Substring(30, 1).ToString})
        strCut = "character='31' and symbol = '" + TagContent.Substring(31, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"31", "Record update in process", dr(0)(1).ToString, TagContent.Substring(31, 1).ToString})
        strCut = "character='32' and symbol = '" + TagContent.Substring(32, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"32", "Undifferentiated personal name", dr(0)(1).ToString, TagContent.Substring(32, 1).ToString})
        strCut = "character='33' and symbol = '" + TagContent.Substring(33, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"33", "Level of establishment", dr(0)(1).ToString, TagContent.Substring(33, 1).ToString})
        ' As with 18-27, the description comes from offset 34 alone while realdata keeps four
        ' characters from offset 34.
        strCut = "character='34-37' and symbol = '" + TagContent.Substring(34, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"34-37", "Undefined character positions", dr(0)(1).ToString, TagContent.Substring(34, 4).ToString})
        strCut = "character='38' and symbol = '" + TagContent.Substring(38, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"38", "Modified record", dr(0)(1).ToString, TagContent.Substring(38, 1).ToString})
        strCut = "character='39' and symbol = '" + TagContent.Substring(39, 1).ToString + "' "
        dr = dt_detail.Select(strCut)
        dt_008.Rows.Add(New Object() {"39", "Cataloging source", dr(0)(1).ToString, TagContent.Substring(39, 1).ToString})

        ' The grid's first column gets a 1-based row number; the next four values must line up
        ' with the grid columns read elsewhere by name ("character", "data", "realdata").
        Dim index As Integer = 1
        ' Clearing first keeps a rebuild from appending a second set of rows.
        grdData.Rows.Clear()
        For Each dataRow As DataRow In dt_008.Rows
            grdData.Rows.Add(New Object() {index.ToString, dataRow("character").ToString, dataRow("descript").ToString, dataRow("data").ToString, dataRow("realdata").ToString})
            index += 1
        Next
        Paint()
    End Sub

    ''' <summary>
    ''' Writes the chosen menu code into the row that was current when the menu opened. The code is
    ''' the first character of the item text, so "b - Not appropriate" gives "b".
    ''' </summary>
    Private Sub mnuInd_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked

        Select Case grdData.CurrentRow.Cells("character").Value.ToString
            ' Block rows repeat the chosen character to keep the block's width, so "# - Undefined"
            ' gives ten "#" here. That keeps the final string at 40 characters.
            Case "18-27"
                Dim realdatac As String = ""
                For i As Integer = 1 To 10
                    realdatac += Mid(e.ClickedItem.Text, 1, 1)
                Next
                ' realdata feeds the output string, while data only shows the chosen item's full
                ' text.
                grdData.CurrentRow.Cells("realdata").Value = realdatac
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                ' RefreshEdit redraws the current cell so the new value shows without leaving the
                ' row.
                grdData.RefreshEdit()

            Case "34-37"
                Dim realdatac As String = ""
                ' Same as above for the four-character block 34-37, for example "|" becomes
                ' "||||".
                For i As Integer = 1 To 4
                    realdatac += Mid(e.ClickedItem.Text, 1, 1)
                Next
                grdData.CurrentRow.Cells("realdata").Value = realdatac
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                grdData.RefreshEdit()

            Case Else
                ' Single positions take just the one code character.
                grdData.CurrentRow.Cells("realdata").Value = Mid(e.ClickedItem.Text, 1, 1)
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                grdData.RefreshEdit()

        End Select

    End Sub

    ''' <summary>
    ''' Closes without touching ReturnTagContent, so the previous ReturnTag value (Nothing on a new
    ''' form) is kept.
    ''' </summary>
    Private Sub btnCancle_Click(sender As System.Object, e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Joins realdata in grid row order, so the row order built in setTag008 decides each
    ''' character's offset. With the defaults, the result is 6 date characters followed by the 34
    ''' coded characters, 40 in all.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim returntag As String = ""
        For Each dr As DataGridViewRow In grdData.Rows
            returntag += dr.Cells("realdata").Value.ToString
        Next
        ReturnTagContent = returntag
        ' When the form is shown with ShowDialog, setting DialogResult hides it and ShowDialog
        ' returns OK. The caller then reads ReturnTag.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shades rows with WhiteSmoke. The index goes up by two each pass (the explicit increment plus
    ''' Next), so it visits rows 0, 2, 4 and so on. Each of those passes the Mod 2 test and gets
    ''' shaded, while odd rows keep the default colour.
    ''' </summary>
    Private Sub Paint()
        Dim i As Integer
        For i = 0 To grdData.Rows.Count - 1
            If (i Mod 2 = 0) Then
                grdData.Rows(i).DefaultCellStyle.BackColor = Color.WhiteSmoke
            End If
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Only clicks in column 3, the "data" column in the order rows are added, open the code menu;
    ''' other columns do nothing.
    ''' </summary>
    Private Sub grdData_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdData.CellClick
        Dim col As Integer = e.ColumnIndex
        Select Case col
            Case 3

                ' The menu is shared by all rows, so it is emptied before it is refilled for the
                ' clicked row's position.
                Me.mnuInd.Items.Clear()
                Dim dr() As DataRow
                ' Matches the row's label exactly, so block rows such as "18-27" get their block
                ' entries and the "00-05" row finds none.
                Dim strCut As String = "character='" + grdData.CurrentRow.Cells("character").Value.ToString + "'"
                dr = dt_detail.Select(strCut)
                For index As Integer = 0 To dr.Length - 1
                    ' Items are added as the full "code - description" text; mnuInd_ItemClicked
                    ' relies on the code being the first character.
                    mnuInd.Items.Add(dr(index)(1).ToString)
                Next
                ' Opens the menu at the clicked cell's top-left corner, in grid coordinates.
                Me.mnuInd.Show(grdData, grdData.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
        End Select
    End Sub

End Class
