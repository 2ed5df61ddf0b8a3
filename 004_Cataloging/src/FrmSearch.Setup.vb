' Prepares the catalog search form and returns its result through ItfCatSearch. getForm is the
' entry point: it loads the location, material-type and language lists from the database, stores
' the select mode, sets which grid columns and menu items show, fills the basic search-type combo
' and the advanced field menu, and can then run a search at once. restoreBasic and restoreAdvance
' put a saved search back into the basic and advanced controls. The loaders share the strSQL
' field, and each list starts with a catch-all entry whose ID is "0".
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCatSearch

    ''' <summary>
    ''' Hands out selectedBibID through the interface; it returns whatever the form last stored
    ''' there, so callers read it after the user has picked a record.
    ''' </summary>
    Public ReadOnly Property getBibID As String Implements BelsaVik.ItfCatSearch.getBibID
        Get
            Return selectedBibID
        End Get
    End Property
    Public ReadOnly Property getItemID As String Implements BelsaVik.ItfCatSearch.getItemID
        Get
            Return selectedItemID
        End Get
    End Property

    Private Sub loadLocation()
        ' The list is rebuilt on every call, so calling again replaces it and does not append to
        ' it.
        listLocation = New List(Of Locations)
        Dim db As New DbExecute
        ' The display text joins the initial and the Thai name with " - " using the SQL ||
        ' operator. Only rows with status '1' are kept, sorted case-insensitively on that same
        ' text.
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
        strSQL &= "from lib_location where locationstatus='1' order by lower(locationinitial||' - '||locationnamethai) "
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errorText As String = db.GetError
            If errorText <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & ControlChars.NewLine & errorText, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' The catch-all entry is added before the rows, so it is index 0 and the first selection
        ' after binding.
        listLocation.Add(New Locations With {.LocationID = "0", .LocationName = getMessage("ทั้งหมด")})
        listLocation.AddRange((From r As DataRow In dt.AsEnumerable Select New Locations With {.LocationID = r("locationid").ToString, .LocationName = r("locationname").ToString}).ToList)

        ' The combo shows LocationName and returns LocationID as SelectedValue, which restoreBasic
        ' later sets from a saved searchLocID.
        cmbLocation.DataSource = listLocation
        cmbLocation.DisplayMember = "LocationName"
        cmbLocation.ValueMember = "LocationID"
    End Sub

    Private Sub loadMaterial()
        listMattype = New List(Of Mattypes)
        Dim db As New DbExecute
        ' The inner join with the distinct subquery keeps only material types used by at least one
        ' lib_bibinfo row.
        strSQL = "select a.mattypeid, a.mattypename from lib_materialtype a, (select distinct mattypeid from lib_bibinfo) b "
        strSQL &= "where a.mattypeid=b.mattypeid order by lower(a.mattypename)"
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errorText As String = db.GetError
            If errorText <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & ControlChars.NewLine & errorText, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Only listMattype is filled here; no control is bound to it in this method.
        listMattype.Add(New Mattypes With {.MattypeID = "0", .MattypeName = getMessage("ทั้งหมด")})
        listMattype.AddRange((From r As DataRow In dt.AsEnumerable Select New Mattypes With {.MattypeID = r("mattypeid").ToString, .MattypeName = r("mattypename").ToString}).ToList)
    End Sub

    Private Sub loadLanguage()
        listLanguage = New List(Of Languages)
        Dim db As New DbExecute
        ' Languages are matched on lib_bibinfo.lang, so only languages present in the catalogue
        ' appear, named by langnameeng.
        strSQL = "select a.langcode, a.langnameeng langname from lib_language a, (select distinct lang from lib_bibinfo) b where a.langcode=b.lang order by lower(a.langnameeng)"
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errorText As String = db.GetError
            If errorText <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") & ControlChars.NewLine & errorText, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        listLanguage.Add(New Languages With {.LangCode = "0", .LangName = getMessage("ทั้งหมด")})
        listLanguage.AddRange((From r As DataRow In dt.AsEnumerable Select New Languages With {.LangCode = r("langcode").ToString, .LangName = r("langname").ToString}).ToList)
    End Sub

    Private Sub setMenuDisplay()
        ' Default mode shows the edit, copy, delete and browse actions and hides Select; any other
        ' mode reverses all of these.
        If selectMode = BelsaVik.SelectMode.Default Then
            ColEdit1.Visible = True
            ColBrowse1.Visible = True
            ColSelect1.Visible = False
            cmiEditBib.Visible = True
            cmiCopy.Visible = True
            cmiDelete.Visible = True
            cmiBrowse.Visible = True
            cmiSelect.Visible = False
        Else
            ColEdit1.Visible = False
            ColBrowse1.Visible = False
            ColSelect1.Visible = True
            cmiEditBib.Visible = False
            cmiCopy.Visible = False
            cmiDelete.Visible = False
            cmiBrowse.Visible = False
            cmiSelect.Visible = True
        End If

        ' These items and the View column show in every mode.
        cmiHolding.Visible = True
        cmiItem.Visible = True
        cmiHistory.Visible = True

        ColView1.Visible = True
        cmiView.Visible = True
    End Sub

    Private Sub setKeyType()
        ' The value column is typed SearchFrom. Header rows pass Nothing, which gives them a null
        ' value, so choosing a header yields no search type.
        Dim dt As New DataTable
        dt.Columns.Add("name")
        dt.Columns.Add("value", GetType(BelsaVik.SearchFrom))
        ' The three rows with Nothing are group headers: keyword search, alphabetical browse, and
        ' code search.
        dt.Rows.Add(getMessage("สืบค้นคำสำคัญ"), Nothing)
        dt.Rows.Add(getMessage("t - ชื่อเรื่อง"), BelsaVik.SearchFrom.Title)
        dt.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), BelsaVik.SearchFrom.Author)
        dt.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.Subject)
        dt.Rows.Add(getMessage("c - เลขเรียก"), BelsaVik.SearchFrom.Call_number)
        dt.Rows.Add(getMessage("สืบค้นตามลำดับอักษร"), Nothing)
        dt.Rows.Add(getMessage("t - ชื่อเรื่อง"), BelsaVik.SearchFrom.B_Title)
        dt.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), BelsaVik.SearchFrom.B_Author)
        dt.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.B_Subject)
        dt.Rows.Add(getMessage("j - ชื่อวารสาร"), BelsaVik.SearchFrom.B_Subjrct)
        dt.Rows.Add(getMessage("c - เลขเรียก"), BelsaVik.SearchFrom.B_Scall)
        ' Labels that are plain literals here do not go through getMessage and stay as written.
        dt.Rows.Add("i - ISBN / ISSN", BelsaVik.SearchFrom.ISBNISSN)
        dt.Rows.Add(getMessage("สืบค้นรหัส"), Nothing)
        dt.Rows.Add("b - Barcode", BelsaVik.SearchFrom.Barcode)
        dt.Rows.Add("b - Bib ID", BelsaVik.SearchFrom.BibID)
        dt.Rows.Add("i - Item ID", BelsaVik.SearchFrom.ItemID)
        dt.Rows.Add(getMessage("a - เลขทะเบียนทรัพยากร"), BelsaVik.SearchFrom.Accnoitm)
        ' The members are set before DataSource is assigned, so the binding uses the name and
        ' value columns from the start.
        cmbType.DisplayMember = "name"
        cmbType.ValueMember = "value"
        cmbType.DataSource = dt
    End Sub

    Private Sub setKeyTypeAdv()
        ' Clearing first means repeated calls do not duplicate the menu entries.
        cmsField.Items.Clear()
        ' Each item's Tag holds the AdvSearchFrom value that names the field; the label is only
        ' for display.
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อเรื่อง")) With {.Tag = BelsaVik.AdvSearchFrom.Title})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อผู้แต่ง")) With {.Tag = BelsaVik.AdvSearchFrom.Author})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("หัวเรื่อง")) With {.Tag = BelsaVik.AdvSearchFrom.SubjectFrom})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อวารสาร")) With {.Tag = BelsaVik.AdvSearchFrom.JournalName})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("เลขเรียก")) With {.Tag = BelsaVik.AdvSearchFrom.CallNumberN})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ISBN / ISSN")) With {.Tag = BelsaVik.AdvSearchFrom.ISSNISBN})

        cmsField.Items.Add(New ToolStripMenuItem(getMessage("Barcode")) With {.Tag = BelsaVik.AdvSearchFrom.Barcode})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("Bib ID")) With {.Tag = BelsaVik.AdvSearchFrom.BibID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("Item ID")) With {.Tag = BelsaVik.AdvSearchFrom.ItemID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("เลขทะเบียนทรัพยากร")) With {.Tag = BelsaVik.AdvSearchFrom.Accnoitm})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("สาขาห้องสมุด")) With {.Tag = BelsaVik.AdvSearchFrom.LocationID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ประเภททรัพยากร")) With {.Tag = BelsaVik.AdvSearchFrom.MattypeID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ภาษา")) With {.Tag = BelsaVik.AdvSearchFrom.LangCode})
    End Sub

    ''' <summary>
    ''' Puts a saved basic search back into the text box, location combo and type combo.
    ''' </summary>
    Private Sub restoreBasic(part As SearchBasic.CommandPart)
        txtSearch.Text = part.searchKey
        cmbLocation.SelectedValue = part.searchLocID
        Select Case part.searchType
            ' The combo lists only base SearchFrom values, so each *Search variant maps back to
            ' its base entry; BarcodeSearch selects Barcode, for example.
            Case BelsaVik.SearchFrom.Barcode, BelsaVik.SearchFrom.BarcodeSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.Barcode
            Case BelsaVik.SearchFrom.BibID, BelsaVik.SearchFrom.BibIDSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.BibID
            Case BelsaVik.SearchFrom.ItemID, BelsaVik.SearchFrom.ItemIDSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.ItemID
            Case BelsaVik.SearchFrom.Accnoitm, BelsaVik.SearchFrom.AccnoitmSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.Accnoitm
            Case BelsaVik.SearchFrom.B_TitleSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.B_Title
            Case BelsaVik.SearchFrom.B_AuthorSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.B_Author
            Case BelsaVik.SearchFrom.B_SubjectSearch
                cmbType.SelectedValue = BelsaVik.SearchFrom.B_Subject
            ' Any other type is selected as stored.
            Case Else
                cmbType.SelectedValue = part.searchType
        End Select
    End Sub

    ''' <summary>
    ''' Runs the cancel handler first, then fills one TableLayoutPanel3 row per part. It expects row
    ''' 1 to exist when the loop starts; an empty list leaves only the cancel handler's effect.
    ''' </summary>
    Private Sub restoreAdvance(part As List(Of SearchAdvance.CommandPart))
        btnCancel_Click(Nothing, New System.EventArgs)
        For i As Integer = 0 To part.Count - 1
            ' Row 0 of the panel is skipped, so part i goes to row i + 1. Columns 0 to 5 hold
            ' and/or, negation, field, operation, value and group.
            TableLayoutPanel3.GetControlFromPosition(0, i + 1).Text = part(i).andOr
            ' Column 1 must be a CheckBox, or DirectCast throws InvalidCastException.
            DirectCast(TableLayoutPanel3.GetControlFromPosition(1, i + 1), CheckBox).Checked = part(i).negative
            With TableLayoutPanel3.GetControlFromPosition(2, i + 1)
                .Text = part(i).field
                ' The field type goes in Tag, matching the AdvSearchFrom values that setKeyTypeAdv
                ' puts on menu items.
                .Tag = part(i).fieldtype
            End With
            TableLayoutPanel3.GetControlFromPosition(3, i + 1).Text = part(i).operation
            TableLayoutPanel3.GetControlFromPosition(4, i + 1).Text = part(i).value
            TableLayoutPanel3.GetControlFromPosition(5, i + 1).Text = part(i).group

            ' A new row is inserted after every part except the last. For three parts, rows 1 to 3
            ' are filled and ptbIns_Click runs twice.
            If i < part.Count - 1 Then
                ptbIns_Click(Nothing, New System.EventArgs)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets up the form and returns it. A non-blank searchKey also selects searchType in the combo
    ''' and runs AutoSearch straight away.
    ''' </summary>
    Public Function getForm(searchType As BelsaVik.SearchFrom, searchKey As String, Optional selectMode As BelsaVik.SelectMode = BelsaVik.SelectMode.Default) As System.Windows.Forms.Form Implements BelsaVik.ItfCatSearch.getForm
        loadLocation()
        loadMaterial()
        loadLanguage()
        ' Stored before setMenuDisplay, which reads selectMode to decide what is visible.
        Me.selectMode = selectMode
        setMenuDisplay()
        setKeyType()
        setKeyTypeAdv()
        tscPage.SelectedIndex = 1
        SplitContainer1.Panel1Collapsed = True
        ' The tab handler is called directly to apply the state of the selected tab after the
        ' index is set in code.
        TabControl1_SelectedIndexChanged(Nothing, New System.EventArgs)

        ' Adds the first advanced-search row, which restoreAdvance relies on.
        ptbIns_Click(Nothing, New System.EventArgs)
        ' A key that is only spaces counts as empty, so no search runs.
        If searchKey.Trim <> "" Then
            cmbType.SelectedValue = searchType
            AutoSearch(searchKey, searchType)
        End If
        ' Returns the form itself so the caller can show it.
        Return Me
    End Function

End Class
