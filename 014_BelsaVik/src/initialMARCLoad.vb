' Fills the shared catalog, holdings, journal and authority datasets from InitialLoadData with
' lookup data: country and language code lists, and MARC tag, subfield and indicator definitions.
' The online loaders query the database through DbExecute. Each target table is cleared and
' refilled only after its own query reports no error, so a failure leaves that table's previous
' rows in place and stops the method before any later table is touched. The offline loaders fill
' the catalog dataset from an XML file next to the application instead of the database. Option
' Strict is off so that the Object-typed indicatorno values can be assigned directly to the typed
' IndicatorNo columns.
Option Strict Off
Imports BelsaVik.Database
Imports System.Windows.Forms

''' <summary>
''' All members are Shared and the class keeps no state of its own; results live only in the
''' module-level datasets, so calling a loader again simply replaces the contents of the tables it
''' targets.
''' </summary>
Public Class initialMARCLoad
    Public Shared Sub loadCountry()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute
        ' The Oracle substr with start 0 behaves like start 1, so appending '###' and keeping
        ' three characters forces every code to exactly three characters: 'th' becomes 'th###' and
        ' then 'th#', while 'thai' is cut to 'tha'. The union adds one row with code '###' and
        ' single-space names, and since UNION removes duplicate rows, that row appears only once.
        sql = "select substr(cntycode||'###', 0, 3) countrycode, cntynamethai, cntynameeng " & _
                "from lib_country " & _
                "union select '###', ' ', ' ' from dual"
        dt = db.GetRows(sql)
        ' An empty error string is the only success test; any other text skips the Clear below, so
        ' the countries already loaded survive a failed query.
        errMsg = db.GetError
        If errMsg = "" Then
            dsCat.Country.Rows.Clear()
            ' Every column is read through ToString, so a database NULL arrives in the typed row
            ' as an empty string rather than DBNull.
            For Each dr As DataRow In dt.Rows
                Dim newCountryRow As dsCatalog.CountryRow
                newCountryRow = dsCat.Country.NewCountryRow
                newCountryRow.CountryCode = dr("countrycode").ToString
                newCountryRow.CountryNameThai = dr("cntynamethai").ToString
                newCountryRow.CountryNameEng = dr("cntynameeng").ToString
                dsCat.Country.AddCountryRow(newCountryRow)
            Next
        Else
            ' The raw error text from DbExecute is shown as-is with an empty caption.
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Public Shared Sub loadCountryOffline()
        Dim offlineDataSet As New DataSet
        ' The path is built from the executable's folder, so the file must sit in a DbOffline
        ' subfolder beside it; ReadXml raises an exception if the file is absent or not valid XML,
        ' and that happens before the table check below.
        offlineDataSet.ReadXml(My.Application.Info.DirectoryPath & "/DbOffline/Catalog.xml")
        ' A file without a country table produces a message looked up through MessageLanguage for
        ' this class, and the current country rows stay untouched.
        If offlineDataSet.Tables.Contains("country") = False Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(initialMARCLoad), "ไม่สามารถเปิดเอกสารประกอบการทำงานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dsCat.Country.Rows.Clear()
        For Each dr As DataRow In offlineDataSet.Tables("country").Rows
            Dim newCountryRow As dsCatalog.CountryRow = dsCat.Country.NewCountryRow
            ' Unlike the online loader, codes are taken from cntycode exactly as stored, with no
            ' padding or cutting to three characters and no extra '###' row.
            newCountryRow.CountryCode = dr("cntycode").ToString
            newCountryRow.CountryNameThai = dr("cntynamethai").ToString
            newCountryRow.CountryNameEng = dr("cntynameeng").ToString
            dsCat.Country.AddCountryRow(newCountryRow)
        Next
        ' Dispose is reached only on the success path, after every row has been copied into dsCat.
        offlineDataSet.Dispose()
    End Sub

    Public Shared Sub loadLanguage()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute
        ' Same shaping as loadCountry: each language code is padded with '#' or cut to three
        ' characters, and one '###' row with blank names is added.
        sql = "select substr(langcode||'###', 0, 3) langcode, langnamethai, langnameeng " & _
                "from lib_language " & _
                "union select '###', ' ', ' ' from dual"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        ' On success the old language rows are replaced wholesale; on failure they are kept and
        ' the error is shown.
        If errMsg = "" Then
            dsCat.Language.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newLanguageRow As dsCatalog.LanguageRow
                newLanguageRow = dsCat.Language.NewLanguageRow
                newLanguageRow.LangCode = dr("langcode").ToString
                newLanguageRow.LangNameThai = dr("langnamethai").ToString
                newLanguageRow.LangNameEng = dr("langnameeng").ToString
                dsCat.Language.AddLanguageRow(newLanguageRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Public Shared Sub loadLanguageOffline()
        Dim offlineDataSet As New DataSet
        offlineDataSet.ReadXml(My.Application.Info.DirectoryPath & "/DbOffline/Catalog.xml")
        If offlineDataSet.Tables.Contains("language") = False Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(initialMARCLoad), "ไม่สามารถเปิดเอกสารประกอบการทำงานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dsCat.Language.Rows.Clear()
        For Each dr As DataRow In offlineDataSet.Tables("language").Rows
            Dim newLanguageRow As dsCatalog.LanguageRow = dsCat.Language.NewLanguageRow
            newLanguageRow.LangCode = dr("langcode").ToString
            ' Offline language rows always get an empty Thai name whatever the file holds; only
            ' the code and the English name are copied.
            newLanguageRow.LangNameThai = ""
            newLanguageRow.LangNameEng = dr("langnameeng").ToString
            dsCat.Language.AddLanguageRow(newLanguageRow)
        Next
        offlineDataSet.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the three bibliographic definition tables in a fixed order, tag, then subfield, then
    ''' indicator, reusing one DbExecute; if an earlier query fails, the method returns and the
    ''' later tables keep their old contents.
    ''' </summary>
    Public Shared Sub loadMarcBib()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute
        sql = "select tagid, tagname, repeatable, description from lib_bibtag order by tagid"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsCat.Tag.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newTagRow As dsCatalog.TagRow
                newTagRow = dsCat.Tag.NewTagRow
                newTagRow.TagID = dr("tagid").ToString
                newTagRow.TagName = dr("tagname").ToString
                ' Repeatable is True only when the column text is exactly "1"; "0", any other
                ' text, or NULL (which ToString turns into "") all give False.
                newTagRow.Repeatable = (dr("repeatable").ToString = "1")
                newTagRow.Description = dr("description").ToString
                dsCat.Tag.AddTagRow(newTagRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Sorting by tag and then subfield means the rows are added grouped by tag, in subfield
        ' order within each tag.
        sql = "select tagid, subfield, repeatable, description from lib_bibsubfield order by tagid, subfield"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsCat.Subfield.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newSubfieldRow As dsCatalog.SubfieldRow
                newSubfieldRow = dsCat.Subfield.NewSubfieldRow
                newSubfieldRow.TagID = dr("tagid").ToString
                newSubfieldRow.Subfield = dr("subfield").ToString
                newSubfieldRow.Repeatable = (dr("repeatable").ToString = "1")
                newSubfieldRow.Description = dr("description").ToString
                dsCat.Subfield.AddSubfieldRow(newSubfieldRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Ordering by tag, then indicator number, then code keeps all allowed codes for one
        ' indicator position of a tag next to each other in the table.
        sql = "select tagid, indicatorno, indicatorcode, description " & _
                "from lib_bibindicator order by tagid, indicatorno, indicatorcode"

        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsCat.Indicator.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newIndicatorRow As dsCatalog.IndicatorRow
                newIndicatorRow = dsCat.Indicator.NewIndicatorRow
                newIndicatorRow.TagID = dr("tagid").ToString
                ' The raw Object is assigned without ToString; with Option Strict Off the
                ' conversion to the column's type happens at run time, so a NULL indicatorno fails
                ' there instead of becoming an empty value.
                newIndicatorRow.IndicatorNo = dr("indicatorno")
                newIndicatorRow.IndicatorCode = dr("indicatorcode").ToString
                newIndicatorRow.Description = dr("description").ToString
                dsCat.Indicator.AddIndicatorRow(newIndicatorRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Public Shared Sub loadMarcBibOffline()
        Dim offlineDataSet As New DataSet
        offlineDataSet.ReadXml(My.Application.Info.DirectoryPath & "/DbOffline/Catalog.xml")
        ' All three tables must exist before anything is cleared, so a file missing any one of
        ' them leaves tags, indicators and subfields all as they were. The name "Indicator" is
        ' looked up with that capitalisation.
        If offlineDataSet.Tables.Contains("tag") = False OrElse offlineDataSet.Tables.Contains("Indicator") = False OrElse offlineDataSet.Tables.Contains("subfield") = False Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(initialMARCLoad), "ไม่สามารถเปิดเอกสารประกอบการทำงานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dsCat.Tag.Rows.Clear()
        For Each dr As DataRow In offlineDataSet.Tables("tag").Rows
            Dim newTagRow As dsCatalog.TagRow = dsCat.Tag.NewTagRow
            newTagRow.TagID = dr("tagid").ToString
            newTagRow.TagName = dr("tagname").ToString
            newTagRow.Repeatable = (dr("repeatable").ToString = "1")
            newTagRow.Description = dr("description").ToString
            dsCat.Tag.AddTagRow(newTagRow)
        Next
        ' Offline, the indicators are loaded before the subfields, which is the reverse of the
        ' online loader, and rows keep their order in the file because no sorting is applied.
        dsCat.Indicator.Rows.Clear()
        For Each dr As DataRow In offlineDataSet.Tables("Indicator").Rows
            Dim newIndicatorRow As dsCatalog.IndicatorRow
            newIndicatorRow = dsCat.Indicator.NewIndicatorRow
            newIndicatorRow.TagID = dr("tagid").ToString
            newIndicatorRow.IndicatorNo = dr("indicatorno")
            newIndicatorRow.IndicatorCode = dr("indicatorcode").ToString
            newIndicatorRow.Description = dr("description").ToString
            dsCat.Indicator.AddIndicatorRow(newIndicatorRow)
        Next
        dsCat.Subfield.Rows.Clear()
        For Each dr As DataRow In offlineDataSet.Tables("subfield").Rows
            Dim newSubfieldRow As dsCatalog.SubfieldRow
            newSubfieldRow = dsCat.Subfield.NewSubfieldRow
            newSubfieldRow.TagID = dr("tagid").ToString
            newSubfieldRow.Subfield = dr("subfield").ToString
            newSubfieldRow.Repeatable = (dr("repeatable").ToString = "1")
            newSubfieldRow.Description = dr("description").ToString
            dsCat.Subfield.AddSubfieldRow(newSubfieldRow)
        Next
        ' Only the catalog dataset is filled here; holdings, journal and authority definitions
        ' have no offline loader in this class.
        offlineDataSet.Dispose()
    End Sub

    ''' <summary>
    ''' Same three-step pattern as loadMarcBib, but it reads the lib_srl tables into the holdings
    ''' dataset dsHold.
    ''' </summary>
    Public Shared Sub loadMarcHold()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute
        sql = "select tagid, tagname, repeatable, description from lib_srltag order by tagid"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            ' Each dataset has its own Tag table, so clearing dsHold.Tag here leaves the tag rows
            ' in dsCat, dsArticle and dsAuth untouched.
            dsHold.Tag.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newTagRow As dsHoldings.TagRow
                newTagRow = dsHold.Tag.NewTagRow
                newTagRow.TagID = dr("tagid").ToString
                newTagRow.TagName = dr("tagname").ToString
                newTagRow.Repeatable = (dr("repeatable").ToString = "1")
                newTagRow.Description = dr("description").ToString
                dsHold.Tag.AddTagRow(newTagRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sql = "select tagid, subfield, repeatable, description from lib_srlsubfield order by tagid, subfield"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsHold.Subfield.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newSubfieldRow As dsHoldings.SubfieldRow
                newSubfieldRow = dsHold.Subfield.NewSubfieldRow
                newSubfieldRow.TagID = dr("tagid").ToString
                newSubfieldRow.Subfield = dr("subfield").ToString
                newSubfieldRow.Repeatable = (dr("repeatable").ToString = "1")
                newSubfieldRow.Description = dr("description").ToString
                dsHold.Subfield.AddSubfieldRow(newSubfieldRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The indicator query runs only after both the tag and subfield loads have succeeded; an
        ' earlier failure returns before reaching it.
        sql = "select tagid, indicatorno, indicatorcode, description from lib_srlindicator order by tagid, indicatorno, indicatorcode"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsHold.Indicator.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newIndicatorRow As dsHoldings.IndicatorRow
                newIndicatorRow = dsHold.Indicator.NewIndicatorRow
                newIndicatorRow.TagID = dr("tagid").ToString
                newIndicatorRow.IndicatorNo = dr("indicatorno")
                newIndicatorRow.IndicatorCode = dr("indicatorcode").ToString
                newIndicatorRow.Description = dr("description").ToString
                dsHold.Indicator.AddIndicatorRow(newIndicatorRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same three-step pattern again, reading the lib_srlj tables into the journal dataset held in
    ''' dsArticle.
    ''' </summary>
    Public Shared Sub loadMarcIndex()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute

        sql = "select tagid, tagname, repeatable, description from lib_srljtag order by tagid"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsArticle.Tag.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newTagRow As dsJournal.TagRow
                newTagRow = dsArticle.Tag.NewTagRow
                newTagRow.TagID = dr("tagid").ToString
                newTagRow.TagName = dr("tagname").ToString
                newTagRow.Repeatable = (dr("repeatable").ToString = "1")
                newTagRow.Description = dr("description").ToString
                dsArticle.Tag.AddTagRow(newTagRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' If the tag query above failed, this subfield load never runs and dsArticle.Subfield
        ' keeps whatever an earlier call left in it.
        sql = "select tagid, subfield, repeatable, description from lib_srljsubfield order by tagid, subfield"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsArticle.Subfield.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newSubfieldRow As dsJournal.SubfieldRow
                newSubfieldRow = dsArticle.Subfield.NewSubfieldRow
                newSubfieldRow.TagID = dr("tagid").ToString
                newSubfieldRow.Subfield = dr("subfield").ToString
                newSubfieldRow.Repeatable = (dr("repeatable").ToString = "1")
                newSubfieldRow.Description = dr("description").ToString
                dsArticle.Subfield.AddSubfieldRow(newSubfieldRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sql = "select tagid, indicatorno, indicatorcode, description from lib_srljindicator order by tagid, indicatorno, indicatorcode"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsArticle.Indicator.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newIndicatorRow As dsJournal.IndicatorRow
                newIndicatorRow = dsArticle.Indicator.NewIndicatorRow
                newIndicatorRow.TagID = dr("tagid").ToString
                ' As in the other loaders, the indicator number is passed through the late-bound
                ' conversion that Option Strict Off allows, not through ToString.
                newIndicatorRow.IndicatorNo = dr("indicatorno")
                newIndicatorRow.IndicatorCode = dr("indicatorcode").ToString
                newIndicatorRow.Description = dr("description").ToString
                dsArticle.Indicator.AddIndicatorRow(newIndicatorRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same three-step pattern, reading the lib_auth tables into the authority dataset dsAuth.
    ''' </summary>
    Public Shared Sub loadMarcAuth()
        Dim sql As String = ""
        Dim dt As DataTable
        Dim errMsg As String = ""
        Dim db As New DbExecute
        sql = "select tagid, tagname, repeatable, description from lib_authtag order by tagid"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsAuth.Tag.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newTagRow As dsAuthority.TagRow
                newTagRow = dsAuth.Tag.NewTagRow
                newTagRow.TagID = dr("tagid").ToString
                newTagRow.TagName = dr("tagname").ToString
                newTagRow.Repeatable = (dr("repeatable").ToString = "1")
                newTagRow.Description = dr("description").ToString
                dsAuth.Tag.AddTagRow(newTagRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Subfields are matched to tags only by the TagID text copied from each row; nothing here
        ' checks that the tag exists in dsAuth.Tag.
        sql = "select tagid, subfield, repeatable, description from lib_authsubfield order by tagid, subfield"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsAuth.Subfield.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newSubfieldRow As dsAuthority.SubfieldRow
                newSubfieldRow = dsAuth.Subfield.NewSubfieldRow
                newSubfieldRow.TagID = dr("tagid").ToString
                newSubfieldRow.Subfield = dr("subfield").ToString
                newSubfieldRow.Repeatable = (dr("repeatable").ToString = "1")
                newSubfieldRow.Description = dr("description").ToString
                dsAuth.Subfield.AddSubfieldRow(newSubfieldRow)
            Next
        Else
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sql = "select tagid, indicatorno, indicatorcode, description from lib_authindicator order by tagid, indicatorno, indicatorcode"
        dt = db.GetRows(sql)
        errMsg = db.GetError
        If errMsg = "" Then
            dsAuth.Indicator.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                Dim newIndicatorRow As dsAuthority.IndicatorRow
                newIndicatorRow = dsAuth.Indicator.NewIndicatorRow
                newIndicatorRow.TagID = dr("tagid").ToString
                newIndicatorRow.IndicatorNo = dr("indicatorno")
                newIndicatorRow.IndicatorCode = dr("indicatorcode").ToString
                newIndicatorRow.Description = dr("description").ToString
                dsAuth.Indicator.AddIndicatorRow(newIndicatorRow)
            Next
        Else
            ' When this last query fails, the tag and subfield tables of dsAuth have already been
            ' refreshed while the indicator table keeps its previous rows, so the dataset is left
            ' partly updated.
            MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub
End Class
