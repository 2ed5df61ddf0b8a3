' Shows a 32-character holdings fixed-field string as one grid row per character position or
' range, and rebuilds the string when the user saves. The constructor loads the country and
' language lists, then set008 splits the incoming string into dt_008 rows. Coded characters are
' looked up in the dt_detail code table, so the grid shows each code with its description. Clicks
' in the data column open a code menu, a language menu or a popup editor, and each choice is
' written back into the same grid cell. Saving takes the leading characters of each cell, as many
' as its position range spans, joins them in grid order into ReturnTagContent and closes with OK.
Imports BelsaVik

Public NotInheritable Class FrmHold008

#Region " Members "

    Private Const formID As Integer = 4
    ''' <summary>
    ''' One row per position or range: character holds the label, descript its caption, data the
    ''' text shown in the grid and realdata the raw characters taken from the input.
    ''' </summary>
    Private dt_008 As DataTable
    ''' <summary>
    ''' Code table keyed by position: data is the menu text and symbol the single character it
    ''' stands for; the first character of data equals symbol in every row except the 1-9 row of
    ''' position 14.
    ''' </summary>
    Private dt_detail As DataTable
    ''' <summary>
    ''' Incoming string; set008 reads indexes 0 to 31 from it, so it must be at least 32 characters
    ''' long.
    ''' </summary>
    Private TagContent As String
    ''' <summary>
    ''' Set only by btnSave_Click; stays Nothing if the dialog is cancelled.
    ''' </summary>
    Private ReturnTagContent As String

#End Region

#Region " Events "

    Public Sub New(ByVal _008 As String)
        InitializeComponent()

        Call loadCountryLanguage()

        ' TagContent has to be assigned before set008, which slices it.
        TagContent = _008
        Call set008()
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property ReturnTag() As String
        Get
            Return ReturnTagContent
        End Get
    End Property

    ''' <summary>
    ''' Returns the same value as ReturnTag.
    ''' </summary>
    Public ReadOnly Property get008() As String
        Get
            Return ReturnTagContent
        End Get
    End Property

#End Region

#Region " Functions "

    ''' <summary>
    ''' Builds the code table, then turns each position of TagContent into a dt_008 row and copies
    ''' those rows into the grid. Coded positions are found with DataTable.Select on character and
    ''' symbol and show the matching description. Free-text ranges show the raw characters. For
    ''' example, a '4' at index 6 selects '4 - Currently received', which becomes the grid value.
    ''' </summary>
    Private Sub set008()
        'create table
        dt_008 = New DataTable("dt_008")
        dt_008.Columns.Add("character", GetType(System.String))
        dt_008.Columns.Add("descript", GetType(System.String))
        dt_008.Columns.Add("data", GetType(System.String))
        dt_008.Columns.Add("realdata", GetType(System.String))
        dt_008.Columns.Add("flag", GetType(System.String))

        dt_detail = New DataTable("dt_detail")
        dt_detail.Columns.Add("character", GetType(System.String))
        dt_detail.Columns.Add("data", GetType(System.String))
        dt_detail.Columns.Add("symbol", GetType(System.String))

        ' Rows are added in the order the click handler later lists them as menu items, since it
        ' adds Select results as they come back.
        dt_detail.Rows.Add("06", "0 - Unknown", "0")
        dt_detail.Rows.Add("06", "1 - Other receipt Or acquisition status", "1")
        dt_detail.Rows.Add("06", "2 - Received And complete Or ceased", "2")
        dt_detail.Rows.Add("06", "3 - On order", "3")
        dt_detail.Rows.Add("06", "4 - Currently received", "4")
        dt_detail.Rows.Add("06", "5 - Not currently received", "5")

        dt_detail.Rows.Add("07", "c - Cooperative Or consortial purchase", "c")
        dt_detail.Rows.Add("07", "d - Deposit", "d")
        dt_detail.Rows.Add("07", "e - Exchange", "e")
        dt_detail.Rows.Add("07", "f - Free", "f")
        dt_detail.Rows.Add("07", "g - Gift", "g")
        dt_detail.Rows.Add("07", "l - Legal deposit", "l")
        dt_detail.Rows.Add("07", "m - Membership", "m")
        dt_detail.Rows.Add("07", "n - Non - Library purchase", "n")
        dt_detail.Rows.Add("07", "p - Purchase", "p")
        dt_detail.Rows.Add("07", "q - Lease", "q")
        dt_detail.Rows.Add("07", "u - Unknown", "u")
        dt_detail.Rows.Add("07", "z - Other method of acquisition", "z")

        dt_detail.Rows.Add("12", "0 - Unknown", "0")
        dt_detail.Rows.Add("12", "1 - Other general retention policy", "1")
        dt_detail.Rows.Add("12", "2 - Retained except as replaced by updates", "2")
        dt_detail.Rows.Add("12", "3 - Sample issue retained", "3")
        dt_detail.Rows.Add("12", "4 - Retained until replaced by microform", "4")
        dt_detail.Rows.Add("12", "5 - Retained until replaced by cumulation, replacement volume, Or revision", "5")
        dt_detail.Rows.Add("12", "6 - Retained for a limited period", "6")
        dt_detail.Rows.Add("12", "7 - Not retained", "7")
        dt_detail.Rows.Add("12", "8 - Permanently", "8")

        dt_detail.Rows.Add("13", "# - No specific retention policy", "#")
        dt_detail.Rows.Add("13", "l - Latest", "l")
        dt_detail.Rows.Add("13", "p - Previous", "p")

        dt_detail.Rows.Add("14", "# - No information provided", "#")
        ' The blank symbol is never reached by a lookup in set008, because a blank at index 14 is
        ' turned into '#' first; picking this row from the menu saves its first character, '1'.
        dt_detail.Rows.Add("14", "1-9 - Number of units", " ")

        dt_detail.Rows.Add("15", "# - No information provided", "#")
        dt_detail.Rows.Add("15", "m - Month(s)", "m")
        dt_detail.Rows.Add("15", "w - Week(s)", "w")
        dt_detail.Rows.Add("15", "y - Year(s)", "y")
        dt_detail.Rows.Add("15", "e - Edition(s)", "e")
        dt_detail.Rows.Add("15", "i - Issue(s)", "i")
        dt_detail.Rows.Add("15", "s - Supplement(s)", "s")

        dt_detail.Rows.Add("16", "0 - Other", "0")
        dt_detail.Rows.Add("16", "1 - Complete", "1")
        dt_detail.Rows.Add("16", "2 - Incomplete", "2")
        dt_detail.Rows.Add("16", "3 - Scattered", "3")
        dt_detail.Rows.Add("16", "4 - Not applicable", "4")

        dt_detail.Rows.Add("20", "a - Will lend", "a")
        dt_detail.Rows.Add("20", "b - Will Not lend", "b")
        dt_detail.Rows.Add("20", "c - Will lend hard copy only", "c")
        dt_detail.Rows.Add("20", "l - Limited lending policy", "l")
        dt_detail.Rows.Add("20", "u - Unknown", "u")

        dt_detail.Rows.Add("21", "a - Will reproduce", "a")
        dt_detail.Rows.Add("21", "b - Will Not reproduce", "b")
        dt_detail.Rows.Add("21", "u - Unknown", "u")

        '25
        dt_detail.Rows.Add("25", "0 - Separate copy report", "0")
        dt_detail.Rows.Add("25", "1 - Composite copy report", "1")

        ' Uncoded ranges keep their raw characters as the grid value; Save cuts them back to the
        ' range length, 6 here.
        dt_008.Rows.Add("00-05", "Date entered on file", TagContent.Substring(0, 6).ToString, TagContent.Substring(0, 6).ToString)
        Dim aa() As System.Data.DataRow
        Dim str As String = ""
        ' Each coded lookup needs the character to match a listed symbol; otherwise aa is empty
        ' and aa(0) raises an exception.
        str = "character='06' and symbol = '" & TagContent.Substring(6, 1).ToString & "' "
        aa = dt_detail.Select(str)
        dt_008.Rows.Add("06", "Receipt or acquisition status", aa(0)(1).ToString, TagContent.Substring(6, 1).ToString)

        str = "character='07' and symbol = '" & TagContent.Substring(7, 1).ToString & "' "
        aa = dt_detail.Select(str)
        dt_008.Rows.Add("07", "Method of acquisition", aa(0)(1).ToString, TagContent.Substring(7, 1).ToString)

        dt_008.Rows.Add("08-11", "Expected acquisition end date", TagContent.Substring(8, 4).ToString, TagContent.Substring(8, 4).ToString)

        str = "character='12' and symbol = '" & TagContent.Substring(12, 1).ToString & "' "
        aa = dt_detail.Select(str)
        dt_008.Rows.Add("12", "General retention policy", aa(0)(1).ToString, TagContent.Substring(12, 1).ToString)

        ' A blank at indexes 13 to 15 is looked up as '#', so the grid shows the '#' description
        ' and Save writes '#' back in place of the blank.
        Select Case TagContent.Substring(13, 1).ToString()
            Case " "
                str = "character='13' and symbol = '" & TagContent.Substring(13, 1).ToString.Replace(" ", "#") & "' "
                aa = dt_detail.Select(str)
            Case Else
                str = "character='13' and symbol = '" & TagContent.Substring(13, 1).ToString & "' "
                aa = dt_detail.Select(str)
        End Select

        dt_008.Rows.Add("13", "Policy type", aa(0)(1).ToString, TagContent.Substring(13, 1).ToString)

        ' Position 14 alone accepts an unmatched character: a digit finds no row and the fallback
        ' text still begins with that digit, so Save writes back the same digit, e.g. '3'.
        Select Case TagContent.Substring(14, 1).ToString()
            Case " "
                str = "character='14' and symbol = '" & TagContent.Substring(14, 1).ToString.Replace(" ", "#") & "' "
                aa = dt_detail.Select(str)
            Case Else
                str = "character='14' and symbol = '" & TagContent.Substring(14, 1).ToString & "' "
                aa = dt_detail.Select(str)
        End Select

        ' A digit (1-9) has no row of its own, so it is shown as "n - Number of units".
        dt_008.Rows.Add("14", "Number Of units", If(aa.Length > 0, aa(0)(1).ToString, TagContent.Substring(14, 1) & " - Number of units"), TagContent.Substring(14, 1).ToString)

        Select Case TagContent.Substring(15, 1).ToString()
            Case " "
                str = "character='15' and symbol = '" & TagContent.Substring(15, 1).ToString.Replace(" ", "#") & "' "
                aa = dt_detail.Select(str)
            Case Else
                str = "character='15' and symbol = '" & TagContent.Substring(15, 1).ToString & "' "
                aa = dt_detail.Select(str)
        End Select
        dt_008.Rows.Add("15", "Unit type", aa(0)(1).ToString, TagContent.Substring(15, 1).ToString)

        str = "character='16' and symbol = '" & TagContent.Substring(16, 1).ToString & "' "
        aa = dt_detail.Select(str)
        dt_008.Rows.Add("16", "Completeness", aa(0)(1).ToString, TagContent.Substring(16, 1).ToString)

        dt_008.Rows.Add("17-19", "Number of copies reported", TagContent.Substring(17, 3).ToString, TagContent.Substring(17, 3).ToString)

        ' Positions 20 and 21 map a blank to 'u' instead, so a blank is shown as Unknown and saved
        ' as 'u'.
        Select Case TagContent.Substring(20, 1).ToString
            Case " "
                str = "character='20' and symbol = '" & TagContent.Substring(20, 1).ToString.Replace(" ", "u") & "' "
                aa = dt_detail.Select(str)
            Case Else
                str = "character='20' and symbol = '" & TagContent.Substring(20, 1).ToString & "' "
                aa = dt_detail.Select(str)
        End Select

        dt_008.Rows.Add("20", "Completeness", aa(0)(1).ToString, TagContent.Substring(20, 1).ToString)

        Select Case TagContent.Substring(21, 1).ToString
            Case " "
                str = "character='21' and symbol = '" & TagContent.Substring(21, 1).ToString.Replace(" ", "u") & "' "
                aa = dt_detail.Select(str)
            Case Else
                str = "character='21' and symbol = '" & TagContent.Substring(21, 1).ToString & "' "
                aa = dt_detail.Select(str)
        End Select

        dt_008.Rows.Add("21", "Reproduction policy", aa(0)(1).ToString, TagContent.Substring(21, 1).ToString)

        ' The language code is shown raw; its menu items read 'code name', and Save keeps only the
        ' first three characters.
        dt_008.Rows.Add("22-24", "Language", TagContent.Substring(22, 3).ToString, TagContent.Substring(22, 3).ToString)

        str = "character='25' and symbol = '" & TagContent.Substring(25, 1).ToString & "' "
        aa = dt_detail.Select(str)
        dt_008.Rows.Add("25", "Separate or composite copy report", aa(0)(1).ToString, TagContent.Substring(25, 1).ToString)

        dt_008.Rows.Add("26-31", "Date entered on file", TagContent.Substring(26, 6).ToString, TagContent.Substring(0, 6).ToString)

        ' Only the first three columns reach the grid, so Save works from the displayed text and
        ' not from realdata.
        For Each dr As DataRow In dt_008.Rows
            dgvData.Rows.Add(dr("character").ToString, dr("descript").ToString, dr("data").ToString)
        Next

        ' The two date-entered ranges are shaded, and dgvData_CellClick checks this colour to
        ' refuse edits, so the colour acts as the read-only marker.
        For Each elementRow As DataGridViewRow In dgvData.Rows
            Select Case CType(elementRow.Cells("ColPos").Value.ToString, String)
                Case "00-05", "26-31"
                    elementRow.Cells(ColData.Name).Style.BackColor = Color.LightGray

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Builds the same string as btnSave_Click, without storing it or closing the dialog.
    ''' </summary>
    Private Function marshal008() As String
        marshal008 = ""
        For Each elementRow As DataGridViewRow In dgvData.Rows

            Dim ncol As String() = CType(elementRow.Cells(ColPos.Name).Value, String).Split("-"c)
            Dim newval As String = Mid(CStr(elementRow.Cells(ColData.Name).Value), 1, CInt(ncol.Last) - CInt(ncol.First) + 1)
            marshal008 = marshal008 & newval
        Next
    End Function

    ''' <summary>
    ''' Fills the country and language lists from the offline or online loaders depending on
    ''' PublicVar.OfflineMode; the language list later feeds the 22-24 menu.
    ''' </summary>
    Private Sub loadCountryLanguage()

        If PublicVar.OfflineMode Then
            Call initialMARCLoad.loadCountryOffline()
            Call initialMARCLoad.loadLanguageOffline()
        Else
            Call initialMARCLoad.loadCountry()
            Call initialMARCLoad.loadLanguage()
        End If

        ' Added after loading so 'zxx' appears among the language choices.
        InitialLoadData.dsCat.Language.AddLanguageRow("zxx", "", "No linguistic content")

    End Sub

#End Region

#Region " SubControl Events "

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Rebuilds the field from the grid, one slice per row in grid order.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click

        Dim value As String = ""
        For Each elementRow As DataGridViewRow In dgvData.Rows

            Dim ncol As String() = CType(elementRow.Cells(ColPos.Name).Value, String).Split("-"c)
            ' Row '06' with '4 - Currently received' gives 6-6+1 = 1, so '4' is appended; '17-19'
            ' gives 19-17+1 = 3 characters. Mid returns fewer characters when the cell is shorter.
            Dim newval As String = Mid(CStr(elementRow.Cells(ColData.Name).Value), 1, CInt(ncol.Last) - CInt(ncol.First) + 1)
            value = value & newval
        Next

        ' Set before DialogResult, so the caller can read ReturnTag as soon as the modal dialog
        ' returns.
        ReturnTagContent = value
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Makes the in-cell text box read-only, so values change only through the menus and popups
    ''' below.
    ''' </summary>
    Private Sub dgvData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvData.EditingControlShowing

        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Routes a click in the data column. Shaded cells are ignored. Three ranges open popup editors
    ''' seeded with the current value cut to the range length. 22-24 lists the languages sorted by
    ''' code, and every other position lists its dt_detail descriptions.
    ''' </summary>
    Private Sub dgvData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        'check read only column
        If Not e.ColumnIndex = ColData.Index Then Exit Sub
        If dgvData.CurrentRow.Cells(ColData.Name).Style.BackColor = Color.LightGray Then Exit Sub

        Select Case CType(dgvData.CurrentRow.Cells(ColPos.Name).Value, String)

            Case "08-11"
                'date element (yyyy)
                Call DateElement(Mid(CType(dgvData.CurrentRow.Cells(ColData.Name).Value, String), 1, 4))
                Exit Sub

            Case "14"
                Call CopyUnit(Mid(CType(dgvData.CurrentRow.Cells(ColData.Name).Value, String), 1, 1))
                Exit Sub

            Case "17-19"
                Call NumofHold(Mid(CType(dgvData.CurrentRow.Cells(ColData.Name).Value, String), 1, 3))
                Exit Sub

            Case "22-24"
                Me.cmsCode.Items.Clear()
                ' Picking an item stores its whole 'code name' text, which Save trims to the
                ' three-letter code.
                Me.cmsCode.Items.AddRange((From r In InitialLoadData.dsCat.Language Order By r.LangCode Select New ToolStripMenuItem(r.LangCode + " " + r.LangNameEng)).ToArray)
                Me.cmsCode.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)

                Exit Sub
            Case Else
                Me.cmsCode.Items.Clear()
                Dim dr() As System.Data.DataRow

                Dim str As String
                ' ColPos for these rows is a single two-digit label such as '12', matching the
                ' character column of dt_detail.
                str = "character='" + dgvData.CurrentRow.Cells("ColPos").Value.ToString + "'"
                dr = dt_detail.Select(str)
                For i As Integer = 0 To dr.Length - 1
                    Me.cmsCode.Items.Add(dr(i)(1).ToString)
                Next

                Me.cmsCode.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top)
        End Select

    End Sub

    ''' <summary>
    ''' Preselects the item whose text equals the cell; this matches for coded positions because
    ''' their cells hold the same description text as the menu items.
    ''' </summary>
    Private Sub cmsCode_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsCode.Opening
        'Highlight current record
        Dim currentData As ToolStripMenuItem = cmsCode.Items.Cast(Of ToolStripMenuItem)().FirstOrDefault(Function(o) o.Text = CStr(dgvData.CurrentRow.Cells(ColData.Name).Value))

        If currentData IsNot Nothing Then currentData.Select()
    End Sub

    ''' <summary>
    ''' Measures every item with the control's font and widens DropDownWidth to the widest one. It
    ''' adds the scroll bar width when there are more items than MaxDropDownItems.
    ''' </summary>
    Private Sub cmsCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsCode.Click

        Dim senderComboBox As ComboBox = CType(sender, ComboBox)
        Dim width As Integer = senderComboBox.DropDownWidth
        Dim g As Graphics = senderComboBox.CreateGraphics()
        Dim font As Font = senderComboBox.Font

        Dim vertScrollBarWidth As Integer = IIf(senderComboBox.Items.Count > senderComboBox.MaxDropDownItems, SystemInformation.VerticalScrollBarWidth, 0)
        Dim newWidth As Integer
        For Each s As String In DirectCast(sender, ComboBox).Items
            newWidth = CInt(g.MeasureString(s, font).Width) + vertScrollBarWidth
            If width < newWidth Then
                width = newWidth
            End If
        Next
        senderComboBox.DropDownWidth = width

    End Sub

    Private Sub cmsCode_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        ' Writes the chosen menu text into the cell; RefreshEdit makes an open editor show it.
        dgvData.CurrentRow.Cells(ColData.Name).Value = e.ClickedItem.Text
        dgvData.RefreshEdit()
    End Sub

#End Region

#Region " Pop-up Control Events "

    ''' <summary>
    ''' Opens the 08-11 editor in a PopupPanel just below the editing panel; its Success event
    ''' writes the returned value into the current row's data cell. CopyUnit and NumofHold follow
    ''' the same pattern.
    ''' </summary>
    Private Sub DateElement(ByVal data As String)

        Dim ctrl As New Usc0811Expdate(data)
        Dim popup As New BelsaVik.PopupPanel(ctrl)
        AddHandler ctrl.Success,
            Sub(values)
                dgvData.CurrentRow.Cells(ColData.Name).Value = values
                dgvData.RefreshEdit()
            End Sub

        popup.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)

    End Sub

    ''' <summary>
    ''' Popup for position 14, seeded with its single character.
    ''' </summary>
    Private Sub CopyUnit(ByVal data As String)

        Dim ctrl As New Usc14(data)
        Dim popup As New BelsaVik.PopupPanel(ctrl)
        AddHandler ctrl.Success,
            Sub(values)
                dgvData.CurrentRow.Cells(ColData.Name).Value = values
                dgvData.RefreshEdit()
            End Sub

        popup.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)

    End Sub

    ''' <summary>
    ''' Popup for positions 17-19, seeded with up to three characters; the Success value is stored
    ''' as given, and Save keeps its first three characters.
    ''' </summary>
    Private Sub NumofHold(ByVal data As String)

        Dim ctrl As New Usc1719(data)
        Dim popup As New BelsaVik.PopupPanel(ctrl)
        AddHandler ctrl.Success,
            Sub(values)
                dgvData.CurrentRow.Cells(ColData.Name).Value = values
                dgvData.RefreshEdit()
            End Sub

        popup.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)

    End Sub

#End Region

End Class
