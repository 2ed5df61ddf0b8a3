' Prepares the search controls of a journal index search form and puts saved searches back into
' them. loadLanguage reads the languages used by bibliographic records into listLanguage, while
' setKeyType and setKeyTypeAdv fill the basic type combo and the advanced field menu. restoreBasic
' and restoreAdvance write a saved command back into those controls, so cmbType must already be
' bound and the advanced criteria grid must be resettable. SetInterface reads the shared
' isBasicSearch, searchBasic and cmbType state to set the status caption and the key column
' header.
Imports System.Data.Common
Imports BelsaVik.Database
Imports SerialControl.DataMigration
Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

#Region "Variable"
    'Form Variable
    Private Const formID As Integer = 69
    ''' <summary>The module part of this form's error codes, and the line break between code and message.</summary>
    Private Const formNoSearch As String = "05"
    Private Const BR As String = vbNewLine
    'Control Variable
#End Region

#Region "Procedure"
    ''' <summary>
    ''' Builds listLanguage as an "all" entry with code "0", then each language code found in at
    ''' least one lib_bibinfo row, ordered by lowercase English name.
    ''' </summary>
    Private Sub loadLanguage()
        ' The list is replaced before the query runs, so a failed load leaves it empty rather than
        ' holding the previous languages.
        listLanguage = New List(Of Languages)

        Dim dbExec As New DbExecute
        strSQL = "select a.langcode, a.langnameeng langname from lib_language a, (select distinct lang from lib_bibinfo) b where a.langcode=b.lang order by lower(a.langnameeng)"
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMessage As String = dbExec.GetError
            If errMessage <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & errMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' The placeholder is added before the query rows, so it always heads the list.
        listLanguage.Add(New Languages With {.LangCode = "0", .LangName = getMessage("ทั้งหมด")})
        listLanguage.AddRange(From r In dt.AsEnumerable Select New Languages With {.LangCode = r.Item("langcode").ToString, .LangName = r.Item("langname").ToString})
    End Sub

    ''' <summary>
    ''' Fills cmbType with four groups: keyword, alphabetical, code and imported data. Each group
    ''' opens with a heading row whose value is Nothing. Every other row's name starts with a short
    ''' letter code and " - ", and SetInterface later strips that prefix for the column header.
    ''' </summary>
    Private Sub setKeyType()
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("name")
        ' The value column keeps the SearchFrom values themselves: Mono stores a column typed
        ' SearchFrom as Int32, which the SearchFrom value SelectedValue is set to never equals.
        dt.Columns.Add("value", GetType(Object))
        dt.Rows.Add(getMessage("สืบค้นคำสำคัญ"), Nothing)
        dt.Rows.Add(getMessage("t - ชื่อวารสาร"), BelsaVik.SearchFrom.NAME_TITLES)
        dt.Rows.Add(getMessage("j - ชื่อบทความ"), BelsaVik.SearchFrom.NAME_JOURNALS)
        dt.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), BelsaVik.SearchFrom.NAME_AUTHORS)
        dt.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.NAME_SUBJECTS)
        dt.Rows.Add(getMessage("สืบค้นตามลำดับอักษร"), Nothing)
        dt.Rows.Add(getMessage("t - ชื่อวารสาร"), BelsaVik.SearchFrom.MENU_TITLES)
        dt.Rows.Add(getMessage("j - ชื่อบทความ"), BelsaVik.SearchFrom.MENU_JOURNALS)
        dt.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), BelsaVik.SearchFrom.MENU_AUTHORS)
        dt.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.MENU_SUBJECTS)
        dt.Rows.Add(getMessage("สืบค้นรหัส"), Nothing)
        dt.Rows.Add("b - Bib ID", BelsaVik.SearchFrom.BIB_ID)
        dt.Rows.Add("i - ISSN", BelsaVik.SearchFrom.ISSNS)
        dt.Rows.Add("ID - Jmarc ID", BelsaVik.SearchFrom.JMARC_ID)

        dt.Rows.Add(getMessage("สืบค้นข้อมูลนำเข้า"), Nothing)
        dt.Rows.Add("j - ชื่อบทความ", BelsaVik.SearchFrom.SIS_JOURNALS)
        dt.Rows.Add("ID - Jmarc ID", BelsaVik.SearchFrom.MIF_JMARCID)

        ' The display and value members are named before the table is bound, so the binding picks
        ' up the right columns as soon as DataSource is set.
        cmbType.DisplayMember = "name"
        cmbType.ValueMember = "value"
        cmbType.DataSource = dt
    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from duplicating menu items. Each item's Tag carries its
    ''' AdvSearchFrom value, which identifies the chosen field more reliably than the translated
    ''' caption.
    ''' </summary>
    Private Sub setKeyTypeAdv()
        cmsField.Items.Clear()
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อวารสาร")) With {.Tag = BelsaVik.AdvSearchFrom.NAME_TITLES})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อบทความ")) With {.Tag = BelsaVik.AdvSearchFrom.NAME_JOURNALS})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อผู้แต่ง")) With {.Tag = BelsaVik.AdvSearchFrom.NAME_AUTHORS})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("หัวเรื่อง")) With {.Tag = BelsaVik.AdvSearchFrom.NAME_SUBJECTS})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ISSN")) With {.Tag = BelsaVik.AdvSearchFrom.ISSNS})

        cmsField.Items.Add(New ToolStripMenuItem(getMessage("Bib ID")) With {.Tag = BelsaVik.AdvSearchFrom.BIB_ID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("สาขาห้องสมุด")) With {.Tag = BelsaVik.AdvSearchFrom.BRANCH_ID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ภาษา")) With {.Tag = BelsaVik.AdvSearchFrom.LANGCODE})
    End Sub

    ''' <summary>
    ''' Puts a saved basic search back into the key box, location combo and type combo.
    ''' </summary>
    Private Sub restoreBasic(ByVal part As SearchBasicIndex.CommandPart)
        txtSearch.Text = part.searchKey
        cmbLocation.SelectedValue = part.searchLocID
        Dim searchType As BelsaVik.SearchFrom
        ' Variant search types are folded onto the one value that has a row in cmbType. For
        ' example, a saved BIB_ID_EXT selects the "b - Bib ID" row, and NAME_TITLES_MENU selects
        ' MENU_TITLES. Any other type is used unchanged.
        Select Case part.searchType
            Case BelsaVik.SearchFrom.SIS_TITLES, BelsaVik.SearchFrom.SIS_TITLES_ID
                searchType = BelsaVik.SearchFrom.SIS_TITLES
            Case BelsaVik.SearchFrom.BIB_ID, BelsaVik.SearchFrom.BIB_ID_EXT
                searchType = BelsaVik.SearchFrom.BIB_ID
            Case BelsaVik.SearchFrom.JMARC_ID, BelsaVik.SearchFrom.JMARC_ID_ISSN
                searchType = BelsaVik.SearchFrom.JMARC_ID
            Case BelsaVik.SearchFrom.NAME_TITLES_MENU
                searchType = BelsaVik.SearchFrom.MENU_TITLES
            Case BelsaVik.SearchFrom.NAME_JOURNALS_MENU
                searchType = BelsaVik.SearchFrom.MENU_JOURNALS
            Case BelsaVik.SearchFrom.NAME_AUTHORS_MENU
                searchType = BelsaVik.SearchFrom.MENU_AUTHORS
            Case BelsaVik.SearchFrom.NAME_SUBJECTS_MENU
                searchType = BelsaVik.SearchFrom.MENU_SUBJECTS
            Case Else
                searchType = part.searchType
        End Select
        cmbType.SelectedValue = searchType
    End Sub

    ''' <summary>
    ''' Rebuilds the advanced criteria grid from saved parts, one criterion per row of
    ''' TableLayoutPanel3, starting at row 1. Row 0 is never written. Columns 0 to 5 take the and/or
    ''' word, the negation flag, the field, the operation, the value and the group.
    ''' </summary>
    Private Sub restoreAdvance(ByVal part As List(Of SearchAdvanceIndex.CommandPart))
        ' Resetting the grid first keeps rows from an earlier search from mixing with the restored
        ' ones.
        btnCancel_Click(Nothing, New EventArgs)
        For i As Integer = 0 To part.Count - 1
            TableLayoutPanel3.GetControlFromPosition(0, i + 1).Text = part(i).andOr
            ' The cast throws if the control in column 1 is not a CheckBox.
            CType(TableLayoutPanel3.GetControlFromPosition(1, i + 1), CheckBox).Checked = part(i).negative
            With TableLayoutPanel3.GetControlFromPosition(2, i + 1)
                .Text = part(i).field
                ' The field cell keeps the field type in Tag next to its display text, matching
                ' the Tag values set on the cmsField menu items.
                .Tag = part(i).fieldtype
            End With
            TableLayoutPanel3.GetControlFromPosition(3, i + 1).Text = part(i).operation
            TableLayoutPanel3.GetControlFromPosition(4, i + 1).Text = part(i).value
            TableLayoutPanel3.GetControlFromPosition(5, i + 1).Text = part(i).group
            ' A new row is inserted after every criterion except the last, so three saved parts
            ' make two ptbIns_Click calls.
            If i < part.Count - 1 Then
                ptbIns_Click(Nothing, New EventArgs)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the status caption and the key column header for the current search mode.
    ''' </summary>
    Private Sub SetInterface()
        'ตั้งค่าการแสดงผล แถบเครื่องมือ การสืบค้นเมนู
        If isBasicSearch Then
            ' Long keys are shortened for the caption. A 25-character key shows its first 20
            ' characters followed by "...", while a 20-character key is shown whole.
            Dim keyword As String = If(searchBasic.searchPart.searchKey.Length > 20, searchBasic.searchPart.searchKey.Substring(0, 20) & "...", searchBasic.searchPart.searchKey)
            ' A search type with no case here leaves tslKeyword.Text as it was.
            Select Case searchBasic.searchPart.searchType
                Case BelsaVik.SearchFrom.NAME_TITLES
                    tslKeyword.Text = getMessage("สืบค้นชื่อวารสารด้วยคำสำคัญ : {0}", keyword)
                Case BelsaVik.SearchFrom.NAME_JOURNALS
                    tslKeyword.Text = getMessage("สืบค้นชื่อบทความด้วยคำสำคัญ : {0}", keyword)
                Case BelsaVik.SearchFrom.NAME_SUBJECTS
                    tslKeyword.Text = getMessage("สืบค้นหัวเรื่องด้วยคำสำคัญ : {0}", keyword)
                Case BelsaVik.SearchFrom.NAME_AUTHORS
                    tslKeyword.Text = getMessage("สืบค้นผู้แต่งด้วยคำสำคัญ : {0}", keyword)

                Case BelsaVik.SearchFrom.MENU_TITLES
                    tslKeyword.Text = getMessage("สืบค้นชื่อเรื่องตามลำดับตัวอักษร : {0}", keyword)
                Case BelsaVik.SearchFrom.MENU_JOURNALS
                    tslKeyword.Text = getMessage("สืบค้นชื่อบทความตามลำดับตัวอักษร : {0}", keyword)
                Case BelsaVik.SearchFrom.MENU_SUBJECTS
                    tslKeyword.Text = getMessage("สืบค้นหัวเรื่องตามลำดับตัวอักษร : {0}", keyword)
                Case BelsaVik.SearchFrom.MENU_AUTHORS
                    tslKeyword.Text = getMessage("สืบค้นผู้แต่งตามลำดับตัวอักษร : {0}", keyword)

                Case BelsaVik.SearchFrom.TITLES
                    tslKeyword.Text = getMessage("สืบค้นชื่อวารสาร : {0}", keyword)
                Case BelsaVik.SearchFrom.BIB_ID
                    tslKeyword.Text = getMessage("สืบค้น Bib ID : {0}", keyword)
                Case BelsaVik.SearchFrom.JMARC_ID
                    tslKeyword.Text = getMessage("สืบค้น Jmarc ID : {0}", keyword)
                Case BelsaVik.SearchFrom.ISSNS
                    tslKeyword.Text = getMessage("สืบค้น ISSN : {0}", keyword)
                Case BelsaVik.SearchFrom.SIS_JOURNALS
                    tslKeyword.Text = getMessage("สืบค้นชื่อบทความนำเข้า : {0}", keyword)
                Case BelsaVik.SearchFrom.MIF_JMARCID
                    tslKeyword.Text = getMessage("สืบค้น Jmarc ID ที่นำเข้า {0}", keyword)


                Case BelsaVik.SearchFrom.NAME_JOURNALS_MENU
                    tslKeyword.Text = getMessage("ชื่อบทความที่ใกล้เคียงกับ {0}", keyword)
                Case BelsaVik.SearchFrom.NAME_SUBJECTS_MENU
                    tslKeyword.Text = getMessage("หัวเรื่องที่ใกล้เคียงกับ {0}", keyword)
            End Select
            ' Dropping the first four characters removes the letter-code prefix, so "b - Bib ID"
            ' gives the header "Bib ID".
            tgvSearch.Columns(ColKey.Name).HeaderText = cmbType.Text.Substring(4)
        Else
            tslKeyword.Text = ""
            tgvSearch.Columns(ColKey.Name).HeaderText = getMessage("ชื่อเรื่อง")
        End If

    End Sub
#End Region
End Class
