' Part of a holdings search form that other code opens through its search interface. getForm loads
' the first page, sets the selection mode and fills the search-type list, then returns the form.
' Callers read the chosen bib and holding IDs through the two read-only properties. Location and
' language lists are queried from the database whenever the second TabMainHold tab is selected,
' and each list gets a leading entry with ID "0".
Imports BelsaVik.Database

Partial Public Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfHoldingsSearch

    ''' <summary>
    ''' Order matters here: selectMode is assigned before setMenuDisplay reads it, and setKeyType
    ''' binds cmbType before SelectedValue is set from searchType. The two handlers are called
    ''' directly with a Nothing sender to run their tab and insert logic. searchKey only decides
    ''' whether searchType is applied, and it must not be Nothing because Trim is called on it.
    ''' </summary>
    Public Function getForm(searchType As BelsaVik.SearchFrom, searchKey As String, selectMode As BelsaVik.SelectMode) As System.Windows.Forms.Form Implements BelsaVik.ItfHoldingsSearch.getForm
        Call loadMainhold(pageNo1)
        Me.tscPage1.SelectedIndex = 1
        Me.selectMode = selectMode
        setMenuDisplay()
        setKeyType()
        setKeyTypeAdv()
        Me.tscPage.SelectedIndex = 1
        SplitContainer1.Panel1Collapsed = True
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
        ptbIns_Click(Nothing, New EventArgs)
        ' A key that is blank or only whitespace leaves cmbType on its default row and ignores
        ' searchType.
        If searchKey.Trim <> "" Then : cmbType.SelectedValue = searchType : End If
        Return Me
    End Function

    Public ReadOnly Property getBibID() As String Implements BelsaVik.ItfHoldingsSearch.getBibID
        Get
            ' Returns the value held in selectedBibID, which is assigned elsewhere in the form.
            Return selectedBibID
        End Get
    End Property

    Public ReadOnly Property getHoldingID() As String Implements BelsaVik.ItfHoldingsSearch.getHoldingID
        Get
            Return selectedHoldID
        End Get
    End Property

    Private Sub TabMainHold_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabMainHold.SelectedIndexChanged
        ' Runs on every switch to tab 1, so both lists are queried and rebuilt each time.
        If TabMainHold.SelectedIndex = 1 Then
            loadLocation()
            loadLanguage()
        End If
    End Sub

    Private Sub loadLocation()
        listLocation = New List(Of Locations)
        Dim db As New DbExecute
        Dim dt As DataTable

        ' The English name column is used only when SysCulture is "en" in any letter case, for
        ' example "EN". Every other culture uses the Thai name column.
        Dim lang As Boolean = BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
        If lang = True Then
            strSQL = "select locationid, locationinitial||' - '||locationnameeng locationname "
            ' Only locations with status '1' are listed, and ID '99' is left out. Rows are sorted
            ' on the lower-cased display text, so the sort ignores case.
            strSQL += "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnameeng) "
        Else
            strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
            strSQL += "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnamethai) "
        End If
        dt = db.GetRows(strSQL)
        ' An error code such as "05.<formID>.1.1" is shown with the database error text on the
        ' next line. The method stops only when the error text is non-empty.
        If IsNothing(dt) Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & Chr(13) & Chr(10) & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' The "0" entry is added before the query rows, so it is always the first item in
        ' cmbLocation.
        listLocation.Add(New Locations With {.LocationID = "0", .LocationName = getMessage("ทั้งหมด")})
        listLocation.AddRange(dt.AsEnumerable.[Select](Function(r) New Locations With {.LocationID = r("locationid").ToString, .LocationName = r("locationname").ToString}))
        cmbLocation.DataSource = listLocation
        cmbLocation.DisplayMember = "LocationName"
        cmbLocation.ValueMember = "LocationID"
    End Sub

    Private Sub loadLanguage()
        listLanguage = New List(Of Languages)
        Dim db As New DbExecute
        Dim dt As DataTable
        strSQL = "select a.langcode, a.langnameeng langname "
        ' The join with the distinct lang values of lib_bibinfo keeps only languages that at least
        ' one bib record uses.
        strSQL += "from lib_language a, (select distinct lang from lib_bibinfo) b "
        strSQL += "where a.langcode=b.lang "
        strSQL += "order by lower(a.langnameeng)"
        dt = db.GetRows(strSQL)
        If IsNothing(dt) Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & Chr(13) & Chr(10) & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        listLanguage.Add(New Languages With {.LangCode = "0", .LangName = getMessage("ทั้งหมด")})
        listLanguage.AddRange(dt.AsEnumerable.[Select](Function(r) New Languages With {.LangCode = r("langcode").ToString, .LangName = r("langname").ToString}))
    End Sub

    Private Sub setMenuDisplay()
        ' In NewTransection mode the edit column and edit and delete items are shown, and view is
        ' hidden. In other modes cmiEdit keeps whatever visibility it already had.
        If selectMode = BelsaVik.SelectMode.NewTransection Then
            ColEdit.Visible = True
            cmiEdit.Visible = True
            cmiDelete.Visible = True
            cmiOpenBib.Enabled = True
            cmiView.Visible = False
        Else
            ColEdit.Visible = False
            cmiDelete.Visible = False
            cmiOpenBib.Enabled = False
            cmiView.Visible = True
        End If
        cmiHistory.Visible = True
    End Sub

    ''' <summary>
    ''' Rows with a Nothing value act as group headings before their entries. The value column
    ''' keeps the SearchFrom values themselves, so that SelectedValue can be set to a SearchFrom
    ''' value (Mono stores a column typed SearchFrom as Int32, which no SearchFrom value equals).
    ''' </summary>
    Private Sub setKeyType()
        Dim type As New DataTable
        type.Columns.Add("name")
        ' The value column is typed Object so it can hold SearchFrom values and also Nothing for
        ' the heading rows.
        type.Columns.Add("value", GetType(Object))
        type.Rows.Add(getMessage("สืบค้นคำสำคัญ"), Nothing)
        type.Rows.Add(getMessage("t - ชื่อวารสาร"), BelsaVik.SearchFrom.Title)
        type.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.Subject)
        type.Rows.Add(getMessage("สืบค้นตามลำดับอักษร"), Nothing)
        type.Rows.Add(getMessage("t - ชื่อวารสาร"), BelsaVik.SearchFrom.FirstTitle)
        type.Rows.Add(getMessage("s - หัวเรื่อง"), BelsaVik.SearchFrom.FirstSubject)
        type.Rows.Add(getMessage("สืบค้นรหัส"), Nothing)
        type.Rows.Add("b - Bib ID", BelsaVik.SearchFrom.BibID)
        type.Rows.Add("h - Holding ID", BelsaVik.SearchFrom.HoldingID)
        type.Rows.Add("i - ISSN", BelsaVik.SearchFrom.ISSN)
        Me.cmbType.DisplayMember = "name"
        Me.cmbType.ValueMember = "value"
        Me.cmbType.DataSource = type
    End Sub

End Class
