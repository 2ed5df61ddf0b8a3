' Fills the search form's pickers and restores a saved search into them. Locations and languages
' are read from the lib_location, lib_language and lib_bibinfo tables, and each list starts with
' an ID "0" entry. The basic-search type list and the advanced-search field menu are built in
' code, with enum values as the stored keys. Saved basic or advanced command parts are copied back
' onto the controls. SetInterface reads searchBasic and cmbType.Text to set the status text and
' the key column header, and two read-only properties hand the selected Bib ID and Jmarc ID to
' ItfJindxSearch callers.
Imports BelsaVik
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmSearchfromIssue
  Inherits BelsaVik._inheritForm
  Implements ItfJindxSearch

  Private Const formID As Integer = 55

  ''' <summary>
  ''' Rebuilds listLocation from scratch on each call and binds it to cmbLocation, so the combo's
  ''' values are location IDs as strings.
  ''' </summary>
  Private Sub loadLocation()
    listLocation = New List(Of Locations)
    Dim db As New Database.DbExecute

    ' ToLower makes the culture test case-insensitive, so "EN" also selects the English name
    ' column; any other culture uses the Thai column.
    If LocalSettings.Default.SysCulture.ToLower = "en" Then
      strSQL = "select locationid, locationinitial||' - '||locationnameeng locationname "
      ' Only active locations (status '1') are listed and ID '99' is always left out; sorting on
      ' the lowered label orders them without regard to case.
      strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnameeng) "
    Else
      strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
      strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnamethai) "
    End If

    Dim tb As DataTable = db.GetRows(strSQL)
    If tb Is Nothing Then
      ' A Nothing table with a non-empty GetError aborts before the list is bound, leaving
      ' cmbLocation as it was.
      Dim ex As String = db.GetError
      If ex <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & ex, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
    End If
    ' The ID "0" row is added first so it sits at the top, ahead of the sorted database rows.
    listLocation.Add(New Locations With {.LocationID = "0", .LocationName = getMessage("ทั้งหมด")})

    listLocation.AddRange(From r In tb
                          Select New Locations With {
                                  .LocationID = r("locationid").ToString,
                                  .LocationName = r("locationname").ToString})

    cmbLocation.DataSource = listLocation
    cmbLocation.DisplayMember = "LocationName"
    cmbLocation.ValueMember = "LocationID"
  End Sub
  Private Sub loadLanguage()
    listLanguage = New List(Of Languages)
    Dim db As New Database.DbExecute

    ' The join with the distinct lang values of lib_bibinfo keeps only languages that at least one
    ' bib record uses, and the name always comes from the English column whatever the culture.
    strSQL = "select a.langcode, a.langnameeng langname from lib_language a, (select distinct lang from lib_bibinfo) b " &
             "where a.langcode=b.lang order by lower(a.langnameeng)"

    Dim tb As DataTable = db.GetRows(strSQL)
    If tb Is Nothing Then
      Dim ex As String = db.GetError
      If ex <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & ex, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
    End If
    ' As with locations, the code "0" entry leads the list, ahead of the sorted rows.
    listLanguage.Add(New Languages With {.LangCode = "0", .LangName = getMessage("ทั้งหมด")})
    listLanguage.AddRange(From r In tb
                          Select New Languages With {
                                  .LangCode = r("langcode").ToString,
                                  .LangName = r("langname").ToString})

  End Sub

  Private Sub setKeyType()
    ' The value column is typed as SearchFrom, so SelectedValue in restoreBasic is matched against
    ' enum values and header rows hold Nothing.
    Dim type As New DataTable
    type.Columns.Add("name")
    type.Columns.Add("value", GetType(BelsaVik.SearchFrom))
    ' Each group opens with a caption row whose value is Nothing, followed by its selectable
    ' entries; there are four groups: keyword, alphabetical, code, and imported data.
    type.Rows.Add(getMessage("สืบค้นคำสำคัญ"), Nothing)
    type.Rows.Add(getMessage("t - ชื่อวารสาร"), SearchFrom.TitleKeyword) '1
    type.Rows.Add(getMessage("j - ชื่อบทความ"), SearchFrom.ArticleKeyword) '104
    type.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), SearchFrom.creatorKeyword) '105
    type.Rows.Add(getMessage("s - หัวเรื่อง"), SearchFrom.Subject) '106

    type.Rows.Add(getMessage("สืบค้นตามลำดับอักษร"), Nothing)
    type.Rows.Add(getMessage("t - ชื่อวารสาร"), SearchFrom.Title) '5
    type.Rows.Add(getMessage("j - ชื่อบทความ"), SearchFrom.Article) '110
    type.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), SearchFrom.creator) '111
    type.Rows.Add(getMessage("s - หัวเรื่อง"), SearchFrom.subject2) '112

    type.Rows.Add(getMessage("สืบค้นรหัส"), Nothing)
    type.Rows.Add("b - Bib ID", SearchFrom.Bibid) '13
    type.Rows.Add("i - ISSN", SearchFrom.ISSN2) '10
    type.Rows.Add("ID - Jmarc ID", SearchFrom.Jmarcid) '17

    type.Rows.Add(getMessage("สืบค้นข้อมูลนำเข้า"), Nothing)
    type.Rows.Add("j - ชื่อบทความ", SearchFrom.ArticleInUse) '113
    type.Rows.Add("ID - Jmarc ID", SearchFrom.JmarcidInUse) '114

    cmbType.DisplayMember = "name"
    cmbType.ValueMember = "value"
    cmbType.DataSource = type
  End Sub
  Private Sub setKeyTypeAdv()
    ' Clearing first keeps a repeated call from doubling the menu entries.
    cmsField.Items.Clear()

    ' Each menu item carries its AdvSearchFrom value in Tag, so the field is known from the item
    ' itself and not from its caption.
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อวารสาร")) With {.Tag = AdvSearchFrom.Jnl_Title})
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อบทความ")) With {.Tag = AdvSearchFrom.Serial_ArticleTitle})
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อผู้แต่ง")) With {.Tag = AdvSearchFrom.Serial_Creator})
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("หัวเรื่อง")) With {.Tag = AdvSearchFrom.Serial_Subject})
    cmsField.Items.Add(New ToolStripMenuItem("ISSN") With {.Tag = AdvSearchFrom.Jnl_Issn})
    cmsField.Items.Add(New ToolStripMenuItem("Bib ID") With {.Tag = AdvSearchFrom.BibId})
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("สาขาห้องสมุด")) With {.Tag = AdvSearchFrom.Loc_Id})
    cmsField.Items.Add(New ToolStripMenuItem(getMessage("ภาษา")) With {.Tag = AdvSearchFrom.Jnl_Language})

  End Sub

  ''' <summary>
  ''' Maps variant search types onto the entry that the combo actually lists; for example a saved
  ''' Title_Former selects the Article row and Bibid_Related selects Bibid.
  ''' </summary>
  Private Sub restoreBasic(ByVal part As SearchBasicFmIssue.CommandPart)
    txtSearch.Text = part.searchKey
    cmbLocation.SelectedValue = part.searchLocID
    Select Case part.searchType
      Case SearchFrom.TitleKeyword_Correct, SearchFrom.TitleKeyword_Wrong
        cmbType.SelectedValue = SearchFrom.TitleKeyword
      Case SearchFrom.Bibid, SearchFrom.Bibid_Related
        cmbType.SelectedValue = SearchFrom.Bibid
      Case SearchFrom.Jmarcid, SearchFrom.JmarcId_CurrentUse
        cmbType.SelectedValue = SearchFrom.Jmarcid
      Case SearchFrom.Title_New
        cmbType.SelectedValue = SearchFrom.Title
      Case SearchFrom.Title_Former
        cmbType.SelectedValue = SearchFrom.Article
      Case SearchFrom.Title_Other
        cmbType.SelectedValue = SearchFrom.creator
      Case SearchFrom.Title_Series
        cmbType.SelectedValue = SearchFrom.subject2
      ' Types with no special mapping are selected as they are, which works only when they match a
      ' row value in cmbType.
      Case Else
        cmbType.SelectedValue = part.searchType
    End Select
  End Sub


  ''' <summary>
  ''' Calls btnCancel_Click before writing anything, then puts part i into TableLayoutPanel3 row
  ''' i+1, with row 0 never written. Columns 0 to 5 hold and/or, the negation checkbox, the field
  ''' with its type in Tag, the operation, the value and the group. Column 1 must be a CheckBox, or
  ''' the CType fails.
  ''' </summary>
  Private Sub restoreAdvance(ByVal part As List(Of SearchAdvanceFmIssue.CommandPart))
    btnCancel_Click(Nothing, New EventArgs)

    For i As Integer = 0 To part.Count - 1
      TableLayoutPanel3.GetControlFromPosition(0, i + 1).Text = part(i).andOr     'and or
      CType(TableLayoutPanel3.GetControlFromPosition(1, i + 1), CheckBox).Checked = part(i).negative 'not
      With TableLayoutPanel3.GetControlFromPosition(2, i + 1)
        .Text = part(i).field     'field
        .Tag = part(i).fieldtype  'field tag
      End With
      TableLayoutPanel3.GetControlFromPosition(3, i + 1).Text = part(i).operation 'operation
      TableLayoutPanel3.GetControlFromPosition(4, i + 1).Text = part(i).value     'value
      TableLayoutPanel3.GetControlFromPosition(5, i + 1).Text = part(i).group     'group

      ' ptbIns_Click runs only between parts, so for three parts it runs twice and never after the
      ' last one.
      If i < part.Count - 1 Then ptbIns_Click(Nothing, New EventArgs)
    Next
  End Sub

  Private Sub SetInterface()
    If isBasicSearch Then
      ' Keys longer than 20 characters are cut for the status line; a 25-character key shows its
      ' first 20 characters followed by "...".
      Dim str As String = If(searchBasic.searchPart.searchKey.Length > 20, searchBasic.searchPart.searchKey.Substring(0, 20) & "...", searchBasic.searchPart.searchKey)

      ' Search types not listed here leave tslKeyword with whatever text it already had.
      Select Case searchBasic.searchPart.searchType
        Case SearchFrom.TitleKeyword
          tslKeyword.Text = getMessage("สืบค้นชื่อวารสารด้วยคำสำคัญ : {0}", str)
        Case SearchFrom.ArticleKeyword
          tslKeyword.Text = getMessage("สืบค้นชื่อบทความด้วยคำสำคัญ : {0}", str)
        Case SearchFrom.Subject
          tslKeyword.Text = getMessage("สืบค้นหัวเรื่องด้วยคำสำคัญ : {0}", str)
        Case SearchFrom.creatorKeyword
          tslKeyword.Text = getMessage("สืบค้นผู้แต่งด้วยคำสำคัญ : {0}", str)

        Case SearchFrom.Title
          tslKeyword.Text = getMessage("สืบค้นชื่อวารสารตามลำดับตัวอักษร : {0}", str)
        Case SearchFrom.Article
          tslKeyword.Text = getMessage("สืบค้นชื่อบทความตามลำดับตัวอักษร : {0}", str)
        Case SearchFrom.subject2
          tslKeyword.Text = getMessage("สืบค้นหัวเรื่องตามลำดับตัวอักษร : {0}", str)
        Case SearchFrom.creator
          tslKeyword.Text = getMessage("สืบค้นผู้แต่งตามลำดับตัวอักษร : {0}", str)

        Case SearchFrom.Title_Correct
          tslKeyword.Text = getMessage("สืบค้นชื่อวารสาร : {0}", str)
        Case SearchFrom.Bibid
          tslKeyword.Text = getMessage("สืบค้น Bib ID : {0}", str)
        Case SearchFrom.Jmarcid
          tslKeyword.Text = getMessage("สืบค้น Jmarc ID : {0}", str)

        Case SearchFrom.ISSN2
          tslKeyword.Text = getMessage("สืบค้น ISSN : {0}", str)

        Case SearchFrom.ArticleInUse
          tslKeyword.Text = getMessage("สืบค้นชื่อบทความนำเข้า : {0}", str)
        Case SearchFrom.JmarcidInUse
          tslKeyword.Text = getMessage("สืบค้น Jmarc ID ที่นำเข้า {0}", str)

        Case SearchFrom.Title_Former
          tslKeyword.Text = getMessage("ชื่อเรื่องที่ใกล้เคียงกับ {0}", str)
        Case SearchFrom.Title_Series
          tslKeyword.Text = getMessage("หัวเรื่องที่ใกล้เคียงกับ {0}", str)
      End Select

      ' Substring(4) drops the leading code prefix of the combo caption, so "i - ISSN" becomes
      ' "ISSN"; captions shorter than four characters would throw.
      tgvSearch.Columns(ColKey.Name).HeaderText = cmbType.Text.Substring(4)
    Else
      tslKeyword.Text = ""
      tgvSearch.Columns(ColKey.Name).HeaderText = getMessage("ชื่อเรื่อง")
    End If
  End Sub

  ''' <summary>
  ''' Gives ItfJindxSearch callers the value currently held in selectedBibID.
  ''' </summary>
  Public ReadOnly Property getBibID As String Implements ItfJindxSearch.getBibID
    Get
      Return selectedBibID
    End Get
  End Property
  ''' <summary>
  ''' Gives ItfJindxSearch callers the value currently held in selectedJmarcid.
  ''' </summary>
  Public ReadOnly Property getJmarcid As String Implements ItfJindxSearch.getJmarcid
    Get
      Return selectedJmarcid
    End Get
  End Property

End Class
