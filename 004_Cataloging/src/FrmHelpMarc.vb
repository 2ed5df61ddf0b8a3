''' <summary>
''' A lookup form with three help panels: MARC tag help, place-of-publication codes and language
''' codes. Country and language rows and the tag, subfield and indicator details come from the
''' CatData dataset passed to the constructor; tag examples are read from the database. Each panel
''' binds its grid to a DataTable owned by the form. Its search handler clears that table and
''' refills it, and the toolbar button and the Enter key both run the same handler. The
''' editing-control handlers make every grid cell read-only, so users can view and select text but
''' not change it.
''' </summary>
Public NotInheritable Class FrmHelpMarc
    Private Const formID As Integer = 36

    ''' <summary>
    ''' Source of tags, subfields, indicators, countries and languages. It must be assigned before
    ''' setPublication and setLanguage run, because both search it immediately.
    ''' </summary>
    Private _dsData As BelsaVik.CatData
    Public Sub New(ByVal dsData As BelsaVik.CatData)
        InitializeComponent()
        _dsData = dsData
        ' _dsData is assigned first because the setup calls that follow run searches against it.
        setMarc()
        setPublication()
        setLanguage()
    End Sub

#Region "MARC"
    ''' <summary>
    ''' dtMT holds four fixed label rows. tsbTag_Click overwrites their Description cells by index 0
    ''' to 3, so the row order in setMarc must match those indexes.
    ''' </summary>
    Dim dtMT As DataTable
    Dim dtMS As DataTable
    Dim dtMI As DataTable
    Dim dtME As DataTable

    Private Sub setMarc()
        '//Tag
        dtMT = New DataTable
        dtMT.Columns.Add("Name")
        dtMT.Columns.Add("Description")
        ColMTName.DataPropertyName = "Name"
        ColMTDesc.DataPropertyName = "Description"
        dgvMT.DataSource = dtMT

        ' Only the Name column is filled here, so Description stays empty until the first tag
        ' lookup.
        dtMT.Rows.Add("ชื่อเขตข้อมูล")
        dtMT.Rows.Add("การทำซ้ำ")
        dtMT.Rows.Add("ข้อมูลเพิ่มเติม")
        dtMT.Rows.Add("คำอธิบาย")

        '//Subfields
        dtMS = New DataTable
        dtMS.Columns.Add("Subfield")
        dtMS.Columns.Add("Repeatable")
        dtMS.Columns.Add("Description")

        ColMSName.DataPropertyName = "Subfield"
        ColMSRepeat.DataPropertyName = "Repeatable"
        ColMSDesc.DataPropertyName = "Description"

        dgvMS.DataSource = dtMS

        '//Indicator
        dtMI = New DataTable
        dtMI.Columns.Add("Position")
        dtMI.Columns.Add("Code")
        dtMI.Columns.Add("Description")

        ColMIPos.DataPropertyName = "Position"
        ColMICode.DataPropertyName = "Code"
        ColMIDesc.DataPropertyName = "Description"

        dgvMI.DataSource = dtMI

        '//Example
        dtME = New DataTable
        dtME.Columns.Add("Sample")

        ColMEList.DataPropertyName = "Sample"

        dgvME.DataSource = dtME
    End Sub

    Private Sub tstTag_KeyUp(sender As Object, e As KeyEventArgs) Handles tstTag.KeyUp
        ' Pressing Enter runs the same lookup as the button. The handler ignores sender, so
        ' Nothing is passed.
        If e.KeyCode = Keys.Enter Then tsbTag_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbTag_Click(sender As Object, e As EventArgs) Handles tsbTag.Click
        Dim tagID As String = tstTag.Text.Trim
        ' Only three-character tag IDs are looked up. Input such as "24" or "2450" leaves every
        ' grid showing the previous result.
        If tagID.Length <> 3 Then Exit Sub

        ' FirstOrDefault returns Nothing when no tag matches, which selects the placeholder
        ' branch. The subfield, indicator and example grids are still cleared and refilled below.
        Dim bTag = _dsData.BibTag.FirstOrDefault(Function(r) r.TagID = tagID)

        If bTag IsNot Nothing Then
            '//Tag
            dtMT.Rows(0)("Description") = bTag.TagName '//ชื่อเขตข้อมูล
            dtMT.Rows(1)("Description") = bTag.Repeatable '//การทำซ้ำ
            ' The documentation page name is built from the tag ID, so tag 245 gives bd245.html.
            dtMT.Rows(2)("Description") = "http://www.loc.gov/marc/bibliographic/bd" & tagID & ".html"
            dtMT.Rows(3)("Description") = bTag.Description '//อธิบาย

        Else
            dtMT.Rows(0)("Description") = "ไม่มีข้อมูล"
            dtMT.Rows(1)("Description") = "ไม่มีข้อมูล"
            dtMT.Rows(2)("Description") = "ไม่มีข้อมูล"
            dtMT.Rows(3)("Description") = "ไม่มีข้อมูล"
        End If

        '//Subfield
        dtMS.Rows.Clear()
        ' Rows are sorted by subfield code so the grid lists them in code order.
        For Each r In (From row In _dsData.BibSubfield
                    Where row.TagID = tagID
                    Order By row.Subfield)

            dtMS.Rows.Add(r.Subfield, r.Repeatable, r.Description)
        Next

        '//Indicator
        dtMI.Rows.Clear()
        ' Sorting by indicator number and then by code lists all codes of the first indicator
        ' before those of the second.
        For Each r In (From row In _dsData.BibIndicator
                    Where row.TagID = tagID
                    Order By row.IndicatorNo, row.IndicatorCode)

            dtMI.Rows.Add(r.IndicatorNo, r.IndicatorCode, r.Description)
        Next

        '//Example
        dtME.Rows.Clear()

        ' Examples are queried from the database with a bound parameter rather than read from the
        ' dataset.
        Dim sql As String = "select sample from lib_bibtagsample where tagid=:TagID"
        Dim param() As BelsaVik.Database.SQLParam = { _
            New BelsaVik.Database.SQLParam(":TagID", tagID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim value = db.GetResult(sql, param)

        ' When the query result is Nothing, the example grid stays empty.
        If value IsNot Nothing Then
            ' CRLF is converted to LF before splitting, so each line becomes one row with no stray
            ' CR. For example, "a" CRLF "b" gives rows "a" and "b". A trailing line break gives a
            ' final empty row.
            For Each s As String In value.Replace(vbCrLf, vbLf).Split(vbLf)
                dtME.Rows.Add(s)
            Next
        End If
    End Sub

    Private Sub dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles dgvMT.EditingControlShowing, dgvMS.EditingControlShowing, _
        dgvMI.EditingControlShowing, dgvME.EditingControlShowing

        ' This handler is shared by all four MARC grids and turns each cell's text-box editor
        ' read-only.
        Dim tb As DataGridViewTextBoxEditingControl = e.Control
        tb.ReadOnly = True
    End Sub
#End Region

#Region "Place of publication"
    Dim dtPub As DataTable
    Private Sub setPublication()
        dtPub = New DataTable
        dtPub.Columns.Add("Code")
        dtPub.Columns.Add("NameT")
        dtPub.Columns.Add("NameE")
        ColPCode.DataPropertyName = "Code"
        ColPTh.DataPropertyName = "NameT"
        ColPEn.DataPropertyName = "NameE"
        dgvPub.DataSource = dtPub

        ' The initial search runs with empty text. Every name contains the empty string, so all
        ' countries are listed when the form opens.
        tsbPub_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tstPub_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPub.KeyUp
        If e.KeyCode = Keys.Enter Then tsbPub_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbPub_Click(sender As Object, e As EventArgs) Handles tsbPub.Click
        ' Both sides are lowercased for a case-insensitive match. Only the English name is
        ' searched, not the Thai name.
        Dim searchValue As String = tstPub.Text.Trim.ToLower

        dtPub.Rows.Clear()
        For Each r In (From row In _dsData.Country
                    Where row.CntyNameEng.ToLower.Contains(searchValue)
                    Order By row.CntyCode)

            dtPub.Rows.Add(r.CntyCode, r.CntyNameThai, r.CntyNameEng)
        Next
    End Sub

    Private Sub dgvPub_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles dgvPub.EditingControlShowing

        Dim tb As DataGridViewTextBoxEditingControl = e.Control
        tb.ReadOnly = True
    End Sub
#End Region

#Region "Language"
    Dim dtLang As DataTable
    Private Sub setLanguage()
        dtLang = New DataTable
        dtLang.Columns.Add("Code")
        dtLang.Columns.Add("NameT")
        dtLang.Columns.Add("NameE")
        ColLCode.DataPropertyName = "Code"
        ColLTh.DataPropertyName = "NameT"
        ColLEn.DataPropertyName = "NameE"
        dgvLang.DataSource = dtLang

        ' As with the country panel, the empty initial search lists every language.
        tsbLang_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tstLang_KeyUp(sender As Object, e As KeyEventArgs) Handles tstLang.KeyUp
        If e.KeyCode = Keys.Enter Then tsbLang_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbLang_Click(sender As Object, e As EventArgs) Handles tsbLang.Click
        ' Matching is case-insensitive and uses the English language name only.
        Dim searchValue As String = tstLang.Text.Trim.ToLower

        dtLang.Rows.Clear()
        For Each r In (From row In _dsData.Language
                    Where row.LangNameEng.ToLower.Contains(searchValue)
                    Order By row.LangCode)

            dtLang.Rows.Add(r.LangCode, r.LangNameThai, r.LangNameEng)
        Next
    End Sub

    Private Sub dgvLang_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles dgvLang.EditingControlShowing

        Dim tb As DataGridViewTextBoxEditingControl = e.Control
        tb.ReadOnly = True
    End Sub
#End Region
End Class
