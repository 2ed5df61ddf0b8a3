' Builds a read-only help window with three lookups: MARC tag reference, country-of-publication
' codes and language codes. Each lookup loads its whole reference table from the database once, at
' construction, into a cached DataTable. A search button, or Enter in the search box, then filters
' that cache in memory into a display DataTable bound to a grid. The tag search fills four grids
' together: summary, subfields, indicators and sample lines; the samples are queried afresh on
' each search. The constructor runs setMarc, setPublication and setLanguage after
' InitializeComponent because they bind the designer's grids and columns.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Public NotInheritable Class FrmIndxHelpMarc

    Private Const formID As Integer = 80

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMarc()
        setPublication()
        setLanguage()
    End Sub

    ''' <summary>
    ''' Cached full tag, subfield and indicator rows, loaded once in setMarc and filtered on every
    ''' tag search.
    ''' </summary>
    Private dtIdxTag As DataTable
    Private dtIdxSub As DataTable
    Private dtIdxInd As DataTable
    ''' <summary>
    ''' Display tables for the summary, subfield, indicator and sample grids; dtMT always holds four
    ''' label rows whose Description cells are filled per search.
    ''' </summary>
    Private dtMT, dtMS, dtMI, dtME As DataTable
    Private Sub setMarc()

        dtMT = New DataTable
        dtMT.Columns.Add("Name")
        dtMT.Columns.Add("Description")
        ' A culture of "en" gives English labels and any other value gives the Thai ones.
        ' tsbTag_Click rebuilds the same four rows in the same order, so row indexes 0 to 3 keep
        ' their meaning.
        Select Case LocalSettings.Default.SysCulture.ToLower
            Case "en"
                dtMT.Rows.Add({"Tag"})
                dtMT.Rows.Add({"Repeatability"})
                dtMT.Rows.Add({"Field Definition"})
                dtMT.Rows.Add({"Descriptions"})
            Case Else
                dtMT.Rows.Add({"ชื่อเขตข้อมูล"})
                dtMT.Rows.Add({"การทำซ้ำ"})
                dtMT.Rows.Add({"ข้อมูลเพิ่มเติม"})
                dtMT.Rows.Add({"คำอธิบาย"})
        End Select
        ColMTName.DataPropertyName = "Name"
        ColMTDesc.DataPropertyName = "Description"
        dgvMT.DataSource = dtMT

        ' Only this load touches the tag table; later searches filter the cached rows.
        Dim sql As String = "select tagid, tagname, repeatable, description from lib_srljtag order by tagid "
        dtIdxTag = New DbExecute().GetRows(sql)

        dtMS = New DataTable
        dtMS.Columns.Add("Subfield")
        dtMS.Columns.Add("Repeatable")
        dtMS.Columns.Add("Description")
        ColMSName.DataPropertyName = "Subfield"
        ColMSRepeat.DataPropertyName = "Repeatable"
        ColMSDesc.DataPropertyName = "Description"
        dgvMS.DataSource = dtMS

        sql = "select tagid, subfield, repeatable, description from lib_srljsubfield order by tagid, subfield"
        dtIdxSub = New DbExecute().GetRows(sql)

        dtMI = New DataTable
        dtMI.Columns.Add("Indicatorno")
        dtMI.Columns.Add("Indicatorcode")
        dtMI.Columns.Add("Description")
        ColMIPos.DataPropertyName = "Indicatorno"
        ColMICode.DataPropertyName = "Indicatorcode"
        ColMIDesc.DataPropertyName = "Description"
        dgvMI.DataSource = dtMI

        sql = "select tagid, indicatorno, indicatorcode, description from lib_srljindicator order by tagid, indicatorno, indicatorcode"
        dtIdxInd = New DbExecute().GetRows(sql)

        dtME = New DataTable
        dtME.Columns.Add("Sample")
        ColMEList.DataPropertyName = "Sample"
        dgvME.DataSource = dtME
    End Sub

    Private Sub tstTag_KeyUp(sender As Object, e As KeyEventArgs) Handles tstTag.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbTag_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbTag_Click(sender As Object, e As EventArgs) Handles tsbTag.Click
        ' Only a key of exactly three characters after trimming is searched. "24" or "2450"
        ' returns at once and leaves every grid as it was.
        If tstTag.Text.Trim.Length <> 3 Then
            Exit Sub
        End If
        Dim vTagID As String = tstTag.Text.Trim
        Dim idx As IEnumerable(Of DataRow)
        Dim sql, name As String
        ' The label rows are recreated rather than having their descriptions blanked, which also
        ' resets the labels to the current culture.
        dtMT.Rows.Clear()
        Select Case LocalSettings.Default.SysCulture.ToLower
            Case "en"
                dtMT.Rows.Add({"Tag"})
                dtMT.Rows.Add({"Repeatability"})
                dtMT.Rows.Add({"Field Definition"})
                dtMT.Rows.Add({"Descriptions"})
            Case Else
                dtMT.Rows.Add({"ชื่อเขตข้อมูล"})
                dtMT.Rows.Add({"การทำซ้ำ"})
                dtMT.Rows.Add({"ข้อมูลเพิ่มเติม"})
                dtMT.Rows.Add({"คำอธิบาย"})
        End Select
        ' The tag match is a case-insensitive substring test, unlike the exact match used for
        ' subfields and indicators below.
        idx = From r In dtIdxTag Where r("tagid").ToString.ToLower.Contains(vTagID.ToLower)
        If idx Is Nothing OrElse idx.Count = 0 Then
            Select Case LocalSettings.Default.SysCulture.ToLower
                Case "en"
                    dtMT.Rows(0)("Description") = "None"
                    dtMT.Rows(1)("Description") = "None"
                    dtMT.Rows(2)("Description") = "None"
                    dtMT.Rows(3)("Description") = "None"
                Case Else
                    dtMT.Rows(0)("Description") = "ไม่มีข้อมูล"
                    dtMT.Rows(1)("Description") = "ไม่มีข้อมูล"
                    dtMT.Rows(2)("Description") = "ไม่มีข้อมูล"
                    dtMT.Rows(3)("Description") = "ไม่มีข้อมูล"
            End Select
        Else
            ' Each match writes the same four cells, so when several tags match, the values of the
            ' last one in tagid order remain.
            For Each r In idx
                dtMT.Rows(0)("Description") = r("tagname").ToString
                ' A repeatable value of "0" means not repeatable; any other value, including an
                ' empty one, is shown as repeatable.
                If r("repeatable").ToString = "0" Then
                    Select Case LocalSettings.Default.SysCulture.ToLower
                        Case "en"
                            dtMT.Rows(1)("Description") = "Non-Repeatability"
                        Case Else
                            dtMT.Rows(1)("Description") = "ซ้ำไม่ได้"
                    End Select
                Else
                    Select Case LocalSettings.Default.SysCulture.ToLower
                        Case "en"
                            dtMT.Rows(1)("Description") = "Repeatability"
                        Case Else
                            dtMT.Rows(1)("Description") = "ซ้ำได้"
                    End Select
                End If
                ' The field-definition row holds a web address formed by inserting the
                ' three-character tag into a fixed page pattern.
                dtMT.Rows(2)("Description") = $"https://www.loc.gov/marc/bibliographic/bd{vTagID}.html"
                dtMT.Rows(3)("Description") = r("description").ToString
            Next
        End If

        dtMS.Rows.Clear()
        name = ""
        ' Exact, case-sensitive match on the tag, with subfields sorted by their code as text.
        idx = From r In dtIdxSub Where r("tagid").ToString = vTagID Order By r("subfield").ToString
        If Not idx Is Nothing Then
            For Each r In idx
                If r("repeatable").ToString = "0" Then
                    Select Case LocalSettings.Default.SysCulture.ToLower
                        Case "en"
                            name = "Non-Repeatability"
                        Case Else
                            name = "ซ้ำไม่ได้"
                    End Select
                Else
                    Select Case LocalSettings.Default.SysCulture.ToLower
                        Case "en"
                            name = "Repeatability"
                        Case Else
                            name = "ซ้ำได้"
                    End Select
                End If
                dtMS.Rows.Add({r("subfield").ToString, name, r("description").ToString})
            Next
        End If

        dtMI.Rows.Clear()
        ' Indicators are sorted by position, then by code, both as text; with no match the grid
        ' stays empty.
        idx = From r In dtIdxInd Where r("tagid").ToString = vTagID Order By r("indicatorno").ToString, r("indicatorcode").ToString
        If Not idx Is Nothing Then
            For Each r In idx
                dtMI.Rows.Add({r("indicatorno").ToString, r("indicatorcode").ToString, r("description").ToString})
            Next
        End If

        dtME.Rows.Clear()
        sql = "select sample from lib_bibtagsample where tagid=:TagID"
        ' The sample is read from the database on each search, with the tag passed as a bound
        ' parameter.
        name = New DbExecute().GetResult(sql, {New SQLParam(":TagID", vTagID, OracleDbType.Varchar2, 100)})
        If Not name Is Nothing Then
            Dim ary() As String
            ' CRLF is turned into LF before splitting, so text with either line ending gives one
            ' grid row per line. "A" + CRLF + "B" yields rows "A" and "B", and a trailing newline
            ' adds an empty last row.
            ary = name.Replace(vbCrLf, Chr(10)).Split(Chr(10))
            For Each r In ary
                dtME.Rows.Add({r})
            Next
        End If
    End Sub

    Private Sub dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvMT.EditingControlShowing, dgvMS.EditingControlShowing, dgvMI.EditingControlShowing, dgvME.EditingControlShowing
        ' The cell still opens its text box, so text can be selected, but typing into it is
        ' blocked.
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private dtPub As DataTable, dtAllPub As DataTable
    Private Sub setPublication()

        dtPub = New DataTable
        dtPub.Columns.Add("Code")
        dtPub.Columns.Add("NameT")
        dtPub.Columns.Add("NameE")
        ColPCode.DataPropertyName = "Code"
        ColPTh.DataPropertyName = "NameT"
        ColPEn.DataPropertyName = "NameE"
        dgvPub.DataSource = dtPub

        ' The country list is read once here; later searches filter dtAllPub without querying
        ' again.
        Dim sql As String = "select cntycode, cntynamethai, cntynameeng from lib_country "
        dtAllPub = New DbExecute().GetRows(sql)
        ' This must follow the assignment of dtPub and dtAllPub. With an empty search box,
        ' Contains("") matches every row, so the grid starts with all countries sorted by code.
        tsbPub_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tstPub_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPub.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbPub_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbPub_Click(sender As Object, e As EventArgs) Handles tsbPub.Click
        Dim vKey As String = tstPub.Text.Trim.ToLower
        dtPub.Rows.Clear()
        ' Only the English name is matched, without regard to case; "land" keeps every country
        ' whose English name contains those letters.
        Dim idx = From r In dtAllPub Where r("cntynameeng").ToString.ToLower.Contains(vKey) Order By r("cntycode").ToString
        If Not idx Is Nothing Then
            For Each r In idx
                dtPub.Rows.Add({r("cntycode").ToString, r("cntynamethai").ToString, r("cntynameeng").ToString})
            Next
        End If
    End Sub

    Private Sub dgvPub_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPub.EditingControlShowing
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private dtLang As DataTable, dtAllLang As DataTable
    Private Sub setLanguage()

        dtLang = New DataTable
        dtLang.Columns.Add("Code")
        dtLang.Columns.Add("NameT")
        dtLang.Columns.Add("NameE")
        ColLCode.DataPropertyName = "Code"
        ColLTh.DataPropertyName = "NameT"
        ColLEn.DataPropertyName = "NameE"
        dgvLang.DataSource = dtLang

        Dim sql As String = "select langcode, langnamethai, langnameeng from lib_language "
        dtAllLang = New DbExecute().GetRows(sql)
        ' As with countries, this runs after both language tables exist; an empty search box lists
        ' every language, sorted by code.
        tsbLang_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tstLang_KeyUp(sender As Object, e As KeyEventArgs) Handles tstLang.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbLang_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbLang_Click(sender As Object, e As EventArgs) Handles tsbLang.Click
        Dim vKey As String = tstLang.Text.Trim.ToLower
        dtLang.Rows.Clear()
        ' Only the English language name is matched, without regard to case; codes and Thai names
        ' are not searched.
        Dim idx = From r In dtAllLang Where r("langnameeng").ToString.ToLower.Contains(vKey) Order By r("langcode").ToString
        If Not idx Is Nothing Then
            For Each r In idx
                dtLang.Rows.Add({r("langcode").ToString, r("langnamethai").ToString, r("langnameeng").ToString})
            Next
        End If
    End Sub

    Private Sub dgvLang_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvLang.EditingControlShowing
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

End Class
