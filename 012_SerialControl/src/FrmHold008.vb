' Shows a fixed-length 008 holdings string as an editable grid of character positions, then
' rebuilds the string when the user saves. The constructor loads the country and language tables.
' set008 then slices the input by position, decodes each coded position through the in-memory
' dt_detail code table and fills dgvData with one row per position. Clicking a data cell opens a
' picker chosen by the position label, and each picker writes display text back into the cell.
' Saving keeps only as many leading characters of each cell as its position label spans, and
' exposes the result through ReturnTag and get008.
Imports System.ComponentModel
Imports BelsaVik
Public NotInheritable Class FrmHold008
    Private Const formID As Integer = 4
    ''' <summary>
    ''' dt_008 holds one decoded row per position of the input. dt_detail is the lookup of allowed
    ''' codes, keyed by the character column (position label) and the one-character symbol column.
    ''' </summary>
    Private dt_008, dt_detail As DataTable
    ''' <summary>
    ''' Raw input string. set008 reads indexes 0 through 31, so it must be at least 32 characters
    ''' long or Substring throws.
    ''' </summary>
    Private TagContent As String
    ''' <summary>
    ''' Stays Nothing until Save is clicked; Cancel leaves it unset.
    ''' </summary>
    Private ReturnTagContent As String
    ''' <summary>
    ''' set008 needs TagContent assigned first and needs the grid columns that InitializeComponent
    ''' creates, so these calls must stay in this order.
    ''' </summary>
    Sub New(ByVal _008 As String)
        InitializeComponent()
        loadCountryLanguage()

        TagContent = _008
        set008()
    End Sub

    ''' <summary>
    ''' ReturnTag and get008 both return the same saved string.
    ''' </summary>
    Public ReadOnly Property ReturnTag() As String
        Get
            Return ReturnTagContent
        End Get
    End Property

    Public ReadOnly Property get008() As String
        Get
            Return ReturnTagContent
        End Get
    End Property

    ''' <summary>
    ''' Builds the code table, decodes every position of TagContent into dt_008, copies the rows
    ''' into dgvData and locks the date cells.
    ''' </summary>
    Private Sub set008()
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
        '06
        dt_detail.Rows.Add(New Object() {"06", "0 - Unknown", "0"})
        dt_detail.Rows.Add(New Object() {"06", "1 - Other receipt Or acquisition status", "1"})
        dt_detail.Rows.Add(New Object() {"06", "2 - Received And complete Or ceased", "2"})
        dt_detail.Rows.Add(New Object() {"06", "3 - On order", "3"})
        dt_detail.Rows.Add(New Object() {"06", "4 - Currently received", "4"})
        dt_detail.Rows.Add(New Object() {"06", "5 - Not currently received", "5"})
        '07
        dt_detail.Rows.Add(New Object() {"07", "c - Cooperative Or consortial purchase", "c"})
        dt_detail.Rows.Add(New Object() {"07", "d - Deposit", "d"})
        dt_detail.Rows.Add(New Object() {"07", "e - Exchange", "e"})
        dt_detail.Rows.Add(New Object() {"07", "f - Free", "f"})
        dt_detail.Rows.Add(New Object() {"07", "g - Gift", "g"})
        dt_detail.Rows.Add(New Object() {"07", "l - Legal deposit", "l"})
        dt_detail.Rows.Add(New Object() {"07", "m - Membership", "m"})
        dt_detail.Rows.Add(New Object() {"07", "n - Non - Library purchase", "n"})
        dt_detail.Rows.Add(New Object() {"07", "p - Purchase", "p"})
        dt_detail.Rows.Add(New Object() {"07", "q - Lease", "q"})
        dt_detail.Rows.Add(New Object() {"07", "u - Unknown", "u"})
        dt_detail.Rows.Add(New Object() {"07", "z - Other method of acquisition", "z"})
        '12
        dt_detail.Rows.Add(New Object() {"12", "0 - Unknown", "0"})
        dt_detail.Rows.Add(New Object() {"12", "1 - Other general retention policy", "1"})
        dt_detail.Rows.Add(New Object() {"12", "2 - Retained except as replaced by updates", "2"})
        dt_detail.Rows.Add(New Object() {"12", "3 - Sample issue retained", "3"})
        dt_detail.Rows.Add(New Object() {"12", "4 - Retained until replaced by microform", "4"})
        dt_detail.Rows.Add(New Object() {"12", "5 - Retained until replaced by cumulation, replacement volume, Or revision", "5"})
        dt_detail.Rows.Add(New Object() {"12", "6 - Retained for a limited period", "6"})
        dt_detail.Rows.Add(New Object() {"12", "7 - Not retained", "7"})
        dt_detail.Rows.Add(New Object() {"12", "8 - Permanently", "8"})
        '13
        dt_detail.Rows.Add(New Object() {"13", "# - No specific retention policy", "#"})
        dt_detail.Rows.Add(New Object() {"13", "l - Latest", "l"})
        dt_detail.Rows.Add(New Object() {"13", "p - Previous", "p"})
        '14
        dt_detail.Rows.Add(New Object() {"14", "# - No information provided", "#"})
        ' Position 14 is edited through the Usc14 popup rather than the code menu. These rows only
        ' serve the lookup of a blank at this position.
        dt_detail.Rows.Add(New Object() {"14", "1-9 - Number of units", " "})
        '15
        dt_detail.Rows.Add(New Object() {"15", "# - No information provided", "#"})
        dt_detail.Rows.Add(New Object() {"15", "m - Month(s)", "m"})
        dt_detail.Rows.Add(New Object() {"15", "w - Week(s)", "w"})
        dt_detail.Rows.Add(New Object() {"15", "y - Year(s)", "y"})
        dt_detail.Rows.Add(New Object() {"15", "e - Edition(s)", "e"})
        dt_detail.Rows.Add(New Object() {"15", "i - Issue(s)", "i"})
        dt_detail.Rows.Add(New Object() {"15", "s - Supplement(s)", "s"})
        '16
        dt_detail.Rows.Add(New Object() {"16", "0 - Other", "0"})
        dt_detail.Rows.Add(New Object() {"16", "1 - Complete", "1"})
        dt_detail.Rows.Add(New Object() {"16", "2 - Incomplete", "2"})
        dt_detail.Rows.Add(New Object() {"16", "3 - Scattered", "3"})
        dt_detail.Rows.Add(New Object() {"16", "4 - Not applicable", "4"})
        '20
        dt_detail.Rows.Add(New Object() {"20", "a - Will lend", "a"})
        dt_detail.Rows.Add(New Object() {"20", "b - Will Not lend", "b"})
        dt_detail.Rows.Add(New Object() {"20", "c - Will lend hard copy only", "c"})
        dt_detail.Rows.Add(New Object() {"20", "l - Limited lending policy", "l"})
        dt_detail.Rows.Add(New Object() {"20", "u - Unknown", "u"})
        '21
        dt_detail.Rows.Add(New Object() {"21", "a - Will reproduce", "a"})
        dt_detail.Rows.Add(New Object() {"21", "b - Will Not reproduce", "b"})
        dt_detail.Rows.Add(New Object() {"21", "u - Unknown", "u"})
        '25
        dt_detail.Rows.Add(New Object() {"25", "0 - Separate copy report", "0"})
        dt_detail.Rows.Add(New Object() {"25", "1 - Composite copy report", "1"})

        ' Date fields are copied verbatim into both data and realdata and are not decoded.
        dt_008.Rows.Add(New Object() {"00-05", "Date entered on file", TagContent.Substring(0, 6).ToString, TagContent.Substring(0, 6).ToString})

        Dim rows As DataRow()
        Dim expression As String = ""
        ' Coded positions build a Select filter on position and symbol and take the data text of
        ' the first match. A symbol not listed in dt_detail leaves rows empty and rows(0) throws,
        ' so each coded position must hold a listed symbol.
        expression = "character='06' and symbol = '" + TagContent.Substring(6, 1).ToString + "' "
        rows = dt_detail.Select(expression)
        dt_008.Rows.Add(New Object() {"06", "Receipt or acquisition status", rows(0).Item(1).ToString, TagContent.Substring(6, 1).ToString})

        expression = "character='07' and symbol = '" + TagContent.Substring(7, 1).ToString + "' "
        rows = dt_detail.Select(expression)
        dt_008.Rows.Add(New Object() {"07", "Method of acquisition", rows(0).Item(1).ToString, TagContent.Substring(7, 1).ToString})

        dt_008.Rows.Add(New Object() {"08-11", "Expected acquisition end date", TagContent.Substring(8, 4).ToString, TagContent.Substring(8, 4).ToString})

        expression = "character='12' and symbol = '" + TagContent.Substring(12, 1).ToString + "' "
        rows = dt_detail.Select(expression)
        dt_008.Rows.Add(New Object() {"12", "General retention policy", rows(0).Item(1).ToString, TagContent.Substring(12, 1).ToString})

        ' A blank at 13 is looked up as '#'. The grid then shows '# - No specific retention
        ' policy', and saving writes '#' where the blank was; only realdata keeps the blank.
        Select Case TagContent.Substring(13, 1).ToString
            Case " "
                expression = "character='13' and symbol = '" + TagContent.Substring(13, 1).ToString.Replace(" ", "#") + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"13", "Policy type", rows(0).Item(1).ToString, TagContent.Substring(13, 1).ToString})
            Case Else
                expression = "character='13' and symbol = '" + TagContent.Substring(13, 1).ToString + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"13", "Policy type", rows(0).Item(1).ToString, TagContent.Substring(13, 1).ToString})
        End Select

        ' For a digit no dt_detail row matches, so the display text is built directly: '3' gives
        ' '3 - Number of units'. The empty result is never indexed. This branch supplies only
        ' three columns, so realdata and flag stay null.
        Select Case TagContent.Substring(14, 1).ToString
            Case " "
                expression = "character='14' and symbol = '" + TagContent.Substring(14, 1).ToString.Replace(" ", "#") + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"14", "Number of units", rows(0).Item(1).ToString, TagContent.Substring(14, 1).ToString})
            Case Else
                Dim num As String = TagContent.Substring(14, 1).ToString
                expression = "character='14' and symbol = '" + num + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"14", "Number of units", num + " - Number of units"})
        End Select

        ' A blank unit type is shown, and later saved, as '#'.
        Select Case TagContent.Substring(15, 1).ToString
            Case " "
                expression = "character='15' and symbol = '" + TagContent.Substring(15, 1).ToString.Replace(" ", "#") + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"15", "Unit type", rows(0).Item(1).ToString, TagContent.Substring(15, 1).ToString})
            Case Else
                expression = "character='15' and symbol = '" + TagContent.Substring(15, 1).ToString + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"15", "Unit type", rows(0).Item(1).ToString, TagContent.Substring(15, 1).ToString})
        End Select

        expression = "character='16' and symbol = '" + TagContent.Substring(16, 1).ToString + "' "
        rows = dt_detail.Select(expression)
        dt_008.Rows.Add(New Object() {"16", "Completeness", rows(0).Item(1).ToString, TagContent.Substring(16, 1).ToString})

        dt_008.Rows.Add(New Object() {"17-19", "Number of copies reported", TagContent.Substring(17, 3).ToString, TagContent.Substring(17, 3).ToString})

        ' A blank lending policy is read as 'u - Unknown', so saving turns the blank into 'u'.
        Select Case TagContent.Substring(20, 1).ToString
            Case " "
                expression = "character='20' and symbol = '" + TagContent.Substring(20, 1).ToString.Replace(" ", "u") + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"20", "Lending policy", rows(0).Item(1).ToString, TagContent.Substring(20, 1).ToString})
            Case Else
                expression = "character='20' and symbol = '" + TagContent.Substring(20, 1).ToString + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"20", "Lending policy", rows(0).Item(1).ToString, TagContent.Substring(20, 1).ToString})
        End Select

        ' Uses the same blank-to-'u' mapping as position 20.
        Select Case TagContent.Substring(21, 1).ToString
            Case " "
                expression = "character='21' and symbol = '" + TagContent.Substring(21, 1).ToString.Replace(" ", "u") + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"21", "Reproduction policy", rows(0).Item(1).ToString, TagContent.Substring(21, 1).ToString})
            Case Else
                expression = "character='21' and symbol = '" + TagContent.Substring(21, 1).ToString + "' "
                rows = dt_detail.Select(expression)
                dt_008.Rows.Add(New Object() {"21", "Reproduction policy", rows(0).Item(1).ToString, TagContent.Substring(21, 1).ToString})
        End Select

        ' The language code is copied as is and is edited later through the language list.
        dt_008.Rows.Add(New Object() {"22-24", "Language", TagContent.Substring(22, 3).ToString, TagContent.Substring(22, 3).ToString})

        expression = "character='25' and symbol = '" + TagContent.Substring(25, 1).ToString + "' "
        rows = dt_detail.Select(expression)
        dt_008.Rows.Add(New Object() {"25", "Separate or composite copy report", rows(0).Item(1).ToString, TagContent.Substring(25, 1).ToString})

        dt_008.Rows.Add(New Object() {"26-31", "Date entered on file", TagContent.Substring(26, 6).ToString, TagContent.Substring(26, 6).ToString})

        ' Only position, description and display text reach the grid. The grid, not dt_008, is
        ' what saving reads.
        For Each dr As DataRow In dt_008.Rows
            dgvData.Rows.Add(New Object() {dr.Item("character").ToString, dr.Item("descript").ToString, dr.Item("data").ToString})
        Next

        ' Light gray marks the two date-entered positions as locked. dgvData_CellClick checks this
        ' colour and refuses to edit them.
        For Each dr As DataGridViewRow In dgvData.Rows
            Select Case dr.Cells("ColPos").Value.ToString
                Case "00-05", "26-31"
                    dr.Cells(ColData.Name).Style.BackColor = Color.LightGray
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Performs the same concatenation as btnSave_Click but returns the string instead of storing
    ''' it.
    ''' </summary>
    Private Function marshal008() As String
        Dim tmp As String = ""
        For Each dr As DataGridViewRow In dgvData.Rows
            Dim pos() As String = CStr(dr.Cells(ColPos.Name).Value).Split("-"c)
            ' The width comes from the label. '17-19' splits into 17 and 19, giving width 3. '06'
            ' splits into one element, so First and Last are both 6 and the width is 1.
            Dim c As String = Mid(CStr(dr.Cells(ColData.Name).Value), 1, CInt(pos.Last) - CInt(pos.First) + 1)
            tmp = tmp & c
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Fills the shared country and language tables, from the offline source when
    ''' PublicVar.OfflineMode is set.
    ''' </summary>
    Private Sub loadCountryLanguage()
        If PublicVar.OfflineMode Then
            initialMARCLoad.loadCountryOffline()
            initialMARCLoad.loadLanguageOffline()
        Else
            initialMARCLoad.loadCountry()
            initialMARCLoad.loadLanguage()
        End If

        ' Adds code zxx after loading so that it appears in the language list built on click.
        InitialLoadData.dsCat.Language.AddLanguageRow("zxx", "", "No linguistic content")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Rebuilds the string from the grid in row order, stores it for ReturnTag and closes the
    ''' dialog with OK.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim tmp As String = ""
        For Each dr As DataGridViewRow In dgvData.Rows
            Dim pos() As String = CStr(dr.Cells(ColPos.Name).Value).Split("-"c)
            ' Mid truncates each cell to its position width: 'p - Purchase' at 07 becomes 'p', and
            ' 'eng English' at 22-24 becomes 'eng'. A cell shorter than its width yields fewer
            ' characters, which shortens the result and shifts later positions.
            Dim c As String = Mid(CStr(dr.Cells(ColData.Name).Value), 1, CInt(pos.Last) - CInt(pos.First) + 1)
            tmp = tmp & c
        Next
        ReturnTagContent = tmp
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region " code table "

    ''' <summary>
    ''' Makes the in-cell text box read-only, so values change only through the pickers opened on
    ''' click.
    ''' </summary>
    Private Sub dgvData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvData.EditingControlShowing
        DirectCast(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private Sub dgvData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvData.CellClick
        ' Header clicks report an index of -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        If e.ColumnIndex <> ColData.Index Then Return
        ' The gray date-entered cells cannot be edited.
        If dgvData.CurrentRow.Cells(ColData.Name).Style.BackColor = Color.LightGray Then Return
        ' The position label picks the editor. Multi-character fields get popup editors, and
        ' single coded characters get the code menu.
        Select Case CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value)
            Case "08-11"
                DateElement(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 4))
            Case "14"
                CopyUnit(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 1))
            Case "17-19"
                NumofHold(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 3))
            Case "22-24"
                ' Entries are the code, a space and the English name, ordered by code, so the
                ' first three characters are the code that saving keeps.
                Dim langlist = (From r In InitialLoadData.dsCat.Language Order By r.LangCode Select r.LangCode + " " + r.LangNameEng).ToList
                Dim value As String = Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 3)
                ListElement(langlist, value)
            Case Else
                ' Remaining positions are single coded characters. The menu lists every data text
                ' dt_detail holds for this position, and the picked text goes into the cell whole.
                cmsCode.Items.Clear()

                Dim expression As String
                Dim rows As DataRow()
                expression = "character='" + dgvData.CurrentRow.Cells("ColPos").Value.ToString + "'"
                rows = dt_detail.Select(expression)
                For i As Integer = 0 To rows.Length - 1
                    cmsCode.Items.Add(rows(i).Item(1).ToString)
                Next
                cmsCode.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top)
        End Select
    End Sub

    Private Sub cmsCode_Opening(sender As Object, e As CancelEventArgs) Handles cmsCode.Opening
        ' Highlights the entry whose text equals the current cell so the present value appears
        ' preselected. FirstOrDefault gives Nothing when the cell holds text not in the menu.
        Dim clickItem As ToolStripMenuItem = (From o In cmsCode.Items.Cast(Of ToolStripMenuItem)() Where o.Text = CStr(dgvData.CurrentRow.Cells(ColData.Name).Value)).FirstOrDefault
        If clickItem IsNot Nothing Then
            clickItem.Select()
        End If
    End Sub

    Private Sub cmsCode_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        ' Stores the full description text; btnSave_Click later keeps only its first character.
        dgvData.CurrentRow.Cells(ColData.Name).Value = e.ClickedItem.Text
        dgvData.RefreshEdit()
    End Sub

    ''' <summary>
    ''' Each popup method follows the same pattern: build the editor with the current characters,
    ''' wrap it in a PopupPanel shown below the editing panel, and on Success write the returned
    ''' string into the data cell. The handler reads CurrentRow when Success fires, not when the
    ''' popup opened.
    ''' </summary>
    Private Sub DateElement(ByVal data As String)
        Dim uscString As New Usc0811Expdate(data)

        Dim p As New PopupPanel(uscString)
        AddHandler uscString.Success, Sub(values As String)
                                          dgvData.CurrentRow.Cells(ColData.Name).Value = values
                                          dgvData.RefreshEdit()
                                      End Sub
        p.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)
    End Sub

    ''' <summary>
    ''' Edits the single unit character at position 14.
    ''' </summary>
    Private Sub CopyUnit(ByVal data As String)
        Dim uscString As New Usc14(data)

        Dim p As New PopupPanel(uscString)
        AddHandler uscString.Success, Sub(values As String)
                                          dgvData.CurrentRow.Cells(ColData.Name).Value = values
                                          dgvData.RefreshEdit()
                                      End Sub
        p.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)
    End Sub

    ''' <summary>
    ''' Edits the three-character copy count at positions 17-19.
    ''' </summary>
    Private Sub NumofHold(ByVal data As String)
        Dim uscString As New Usc1719(data)

        Dim p As New PopupPanel(uscString)
        AddHandler uscString.Success, Sub(values As String)
                                          dgvData.CurrentRow.Cells(ColData.Name).Value = values
                                          dgvData.RefreshEdit()
                                      End Sub
        p.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)
    End Sub

    ''' <summary>
    ''' Shows the language list starting from the current code. The returned string is stored whole
    ''' and cut to three characters on save.
    ''' </summary>
    Private Sub ListElement(ByVal list As List(Of String), ByVal value As String)
        Dim uscList As New UscComboList(list, value)

        Dim p As New PopupPanel(uscList)
        AddHandler uscList.Success, Sub(values As String)
                                        dgvData.CurrentRow.Cells(ColData.Name).Value = values
                                        dgvData.RefreshEdit()
                                    End Sub
        p.Show(dgvData, dgvData.EditingPanel.Left, dgvData.EditingPanel.Top + dgvData.EditingPanel.Height)
    End Sub

#End Region

End Class
