' Builds a read-only help form with three lookups: MARC holdings tags, countries of publication
' and languages. The constructor loads each reference table once from the database into cached
' DataTables. Each search handler then filters those cached rows into a separate display table
' bound to a grid. Only the tag sample is queried again on every tag search. The four MARC display
' tables must exist before tsbTag_Click runs, and the country and language caches must be filled
' before their first filter call.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Public NotInheritable Class FrmHelpHoldMarc
    Inherits _inheritForm

    Const formID As Integer = 58

    ''' <summary>
    ''' Cached rows of the tag, subfield and indicator tables, loaded once in setMarc and filtered
    ''' on each tag search.
    ''' </summary>
    Dim dtHoldTag, dtHoldSub, dtHoldInd As DataTable
    ''' <summary>
    ''' Display tables bound to the four MARC grids: the tag summary, subfields, indicators and
    ''' sample lines.
    ''' </summary>
    Dim dtMT, dtMS, dtMI, dtME As DataTable
    ''' <summary>
    ''' dtAllPub keeps every country row, and dtPub holds only the filtered rows shown in dgvPub;
    ''' the language pair below works the same way.
    ''' </summary>
    Private dtAllPub, dtPub As DataTable
    Private dtAllLang, dtLang As DataTable

    ''' <summary>
    ''' setMarc runs first so all MARC tables and grid bindings exist. setPublication and
    ''' setLanguage each fill their cache and then run their filter once.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMarc()
        setPublication()
        setLanguage()
    End Sub

    Private Sub setMarc()
        ' dtMT always has four label rows in a fixed order, because tsbTag_Click writes each
        ' Description by row index 0 to 3.
        dtMT = New DataTable
        dtMT.Columns.Add("Name")
        dtMT.Columns.Add("Description")

        Dim sql As String
        ' The label language follows the SysCulture setting. "en" in any letter case gives
        ' English, and any other value gives the non-English labels.
        If LocalSettings.Default.SysCulture.ToLower = "en" Then
            dtMT.Rows.Add({"Tag"})
            dtMT.Rows.Add({"Repeatability"})
            dtMT.Rows.Add({"Field Definition"})
            dtMT.Rows.Add({"Descriptions"})
        Else
            dtMT.Rows.Add({"ชื่อเขตข้อมูล"})
            dtMT.Rows.Add({"การทำซ้ำ"})
            dtMT.Rows.Add({"ข้อมูลเพิ่มเติม"})
            dtMT.Rows.Add({"คำอธิบาย"})
        End If
        ColMTName.DataPropertyName = "Name"
        ColMTDesc.DataPropertyName = "Description"
        Me.dgvMT.DataSource = dtMT

        sql = "select tagid, tagname, repeatable, description from lib_srltag order by tagid "
        dtHoldTag = New DbExecute().GetRows(sql)
        dtMS = New DataTable
        dtMS.Columns.Add("Subfield")
        dtMS.Columns.Add("Repeatable")
        dtMS.Columns.Add("Description")
        ColMSName.DataPropertyName = "Subfield"
        ColMSRepeat.DataPropertyName = "Repeatable"
        ColMSDesc.DataPropertyName = "Description"
        Me.dgvMS.DataSource = dtMS

        sql = "select tagid, subfield, repeatable, description from lib_srlsubfield order by tagid, subfield"
        dtHoldSub = New DbExecute().GetRows(sql)

        dtMI = New DataTable
        dtMI.Columns.Add("Indicatorno")
        dtMI.Columns.Add("Indicatorcode")
        dtMI.Columns.Add("Description")
        ColMIPos.DataPropertyName = "Indicatorno"
        ColMICode.DataPropertyName = "Indicatorcode"
        ColMIDesc.DataPropertyName = "Description"
        Me.dgvMI.DataSource = dtMI

        sql = "select tagid, indicatorno, indicatorcode, description from lib_srlindicator order by tagid, indicatorno, indicatorcode"
        dtHoldInd = New DbExecute().GetRows(sql)

        dtME = New DataTable
        dtME.Columns.Add("Sample")
        ColMEList.DataPropertyName = "Sample"
        Me.dgvME.DataSource = dtME

    End Sub

    Private Sub tstTag_KeyUp(sender As Object, e As KeyEventArgs) Handles tstTag.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbTag_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbTag_Click(sender As Object, e As EventArgs) Handles tsbTag.Click
        Dim gs As String

        ' Only a trimmed three-character tag is searched. " 852 " becomes "852", but "85" returns
        ' at once without clearing the grids, so the previous results stay visible.
        If tstTag.Text.Trim.Length <> 3 Then Return

        gs = tstTag.Text.Trim

        'Tag
        dtMT.Rows.Clear()

        ' The labels are added again after clearing so that the index-based writes below still
        ' find rows 0 to 3.
        If LocalSettings.Default.SysCulture.ToLower = "en" Then
            dtMT.Rows.Add({"Tag"})
            dtMT.Rows.Add({"Repeatability"})
            dtMT.Rows.Add({"Field Definition"})
            dtMT.Rows.Add({"Descriptions"})
        Else
            dtMT.Rows.Add({"ชื่อเขตข้อมูล"})
            dtMT.Rows.Add({"การทำซ้ำ"})
            dtMT.Rows.Add({"ข้อมูลเพิ่มเติม"})
            dtMT.Rows.Add({"คำอธิบาย"})
        End If

        ' The tag summary matches tagid by case-insensitive substring. If several rows match, each
        ' pass overwrites the same four cells, so the last match wins.
        Dim dr = From r As DataRow In dtHoldTag
                 Where r("tagid").ToString.ToLower.Contains(gs.ToLower)

        If dr IsNot Nothing Then
            If dr.Count <> 0 Then
                For Each r As DataRow In dr
                    dtMT.Rows(0)("Description") = r("tagname").ToString
                    ' A repeatable value of "0" means non-repeatable. Any other value, including
                    ' an empty one, is shown as repeatable.
                    If r("repeatable").ToString = "0" Then
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            dtMT.Rows(1)("Description") = "Non-Repeatability"
                        Else
                            dtMT.Rows(1)("Description") = "ซ้ำไม่ได้"
                        End If
                    Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            dtMT.Rows(1)("Description") = "Repeatability"
                        Else
                            dtMT.Rows(1)("Description") = "ซ้ำได้"
                        End If
                    End If
                    ' The third row gets a reference web address built by appending the entered
                    ' tag and ".html" to a fixed prefix.
                    dtMT.Rows(2)("Description") = "http://www.loc.gov/marc/holdings/hd" & gs & ".html"
                    dtMT.Rows(3)("Description") = r("description").ToString

                Next r
            Else
                ' When no tag matches, all four cells show the same not-found text in the current
                ' culture.
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    dtMT.Rows(0)("Description") = "None"
                    dtMT.Rows(1)("Description") = "None"
                    dtMT.Rows(2)("Description") = "None"
                    dtMT.Rows(3)("Description") = "None"
                Else
                    dtMT.Rows(0)("Description") = "ไม่มีข้อมูล/ไม่อยู่ใน MARC Holdings Tag"
                    dtMT.Rows(1)("Description") = "ไม่มีข้อมูล/ไม่อยู่ใน MARC Holdings Tag"
                    dtMT.Rows(2)("Description") = "ไม่มีข้อมูล/ไม่อยู่ใน MARC Holdings Tag"
                    dtMT.Rows(3)("Description") = "ไม่มีข้อมูล/ไม่อยู่ใน MARC Holdings Tag"

                End If
            End If
        End If

        dtMS.Rows.Clear()
        Dim isRepeat As String = ""
        ' Subfields need an exact tagid match, unlike the substring match above. They are sorted
        ' as strings, so the order is by character code.
        Dim dr2 = From r As DataRow In dtHoldSub
                  Where r("tagid").ToString = gs
                  Order By r("subfield").ToString

        If dr2 IsNot Nothing Then
            For Each r As DataRow In dr2
                If r("repeatable").ToString = "0" Then
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        isRepeat = "Non-Repeatability"
                    Else
                        isRepeat = "ซ้ำไม่ได้"
                    End If
                Else
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        isRepeat = "Repeatability"
                    Else
                        isRepeat = "ซ้ำได้"
                    End If
                End If
                dtMS.Rows.Add({r("subfield").ToString,
                                    isRepeat,
                                    r("description").ToString})
            Next
        End If

        dtMI.Rows.Clear()
        ' Indicators are also matched exactly on tagid and sorted as strings, first by indicator
        ' number and then by code.
        Dim dr3 = (From r As DataRow In dtHoldInd
                  Where r("tagid").ToString = gs
                  Order By r("indicatorno").ToString,
                            r("indicatorcode").ToString)
        If dr3 IsNot Nothing Then
            For Each r As DataRow In dr3
                dtMI.Rows.Add({r("indicatorno").ToString,
                              r("indicatorcode").ToString,
                              r("description").ToString})
            Next
        End If

        dtME.Rows.Clear()

        ' The sample is read on every search through a bound parameter. If GetResult returns
        ' Nothing, the sample grid stays empty after the clear above.
        Dim sql = "select sample from lib_bibtagsample where tagid=:TagID"
        Dim s = New DbExecute().GetResult(sql, {New SQLParam(":TagID",
                                                             gs, OracleDbType.Varchar2, 100)})

        If s IsNot Nothing Then
            ' CRLF is normalised to LF before splitting, so each text line becomes one grid row.
            ' For example, "a" CRLF "b" gives two rows.
            Dim sLns() As String = s.Replace(vbCrLf, vbLf).Split(vbLf)
            For Each ln As String In sLns
                dtME.Rows.Add({ln})
            Next
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four MARC grids. It makes the in-cell editor read-only so text can be
    ''' selected but not changed.
    ''' </summary>
    Private Sub dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvMT.EditingControlShowing, dgvMS.EditingControlShowing, dgvMI.EditingControlShowing, dgvME.EditingControlShowing
        Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
        tb.ReadOnly = True
    End Sub

    Private Sub setPublication()

        dtPub = New DataTable
        dtPub.Columns.Add("Code")
        dtPub.Columns.Add("NameT")
        dtPub.Columns.Add("NameE")

        ColPCode.DataPropertyName = "Code"
        ColPTh.DataPropertyName = "NameT"
        ColPEn.DataPropertyName = "NameE"
        Me.dgvPub.DataSource = dtPub

        'Get all countries of publication
        Dim sql = "select cntycode, cntynamethai, cntynameeng from lib_country "
        dtAllPub = New DbExecute().GetRows(sql)
        ' The filter runs with the search box still empty. Contains("") is true for every row, so
        ' all countries appear, sorted by code.
        tsbPub_Click(Nothing, EventArgs.Empty)   'Filter first time to fill all data for searching
    End Sub

    Private Sub tstPub_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPub.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbPub_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbPub_Click(sender As Object, e As EventArgs) Handles tsbPub.Click
        ' The search text is matched case-insensitively against the English country name only; the
        ' code and Thai name are not searched.
        Dim ls As String = tstPub.Text.Trim.ToLower
        dtPub.Rows.Clear()

        ' Rows are ordered by country code as a string. Each search rebuilds dtPub from the cache,
        ' so no database call is made.
        Dim dr = From r As DataRow In dtAllPub
                 Where r("cntynameeng").ToString.ToLower.Contains(ls)
                 Order By r("cntycode").ToString
        If dr IsNot Nothing Then

            For Each r As DataRow In dr
                dtPub.Rows.Add({r("cntycode").ToString,
                                r("cntynamethai").ToString,
                                r("cntynameeng").ToString})
            Next
        End If
    End Sub

    ''' <summary>
    ''' This handler keeps the country grid read-only in the same way as the MARC grids.
    ''' </summary>
    Private Sub dgvPub_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPub.EditingControlShowing
        Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
        tb.ReadOnly = True
    End Sub

    Private Sub setLanguage()
        dtLang = New DataTable
        dtLang.Columns.Add("Code")
        dtLang.Columns.Add("NameT")
        dtLang.Columns.Add("NameE")

        ColLCode.DataPropertyName = "Code"
        ColLTh.DataPropertyName = "NameT"
        ColLEn.DataPropertyName = "NameE"
        Me.dgvLang.DataSource = dtLang

        'Get all languages
        Dim sql = "select langcode, langnamethai, langnameeng from lib_language "
        dtAllLang = New DbExecute().GetRows(sql)
        ' As with countries, the first call uses empty search text and so lists every language.
        tsbLang_Click(Nothing, EventArgs.Empty)   'Filter first time to fill all data for searching
    End Sub

    Private Sub tstLang_KeyUp(sender As Object, e As KeyEventArgs) Handles tstLang.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbLang_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbLang_Click(sender As Object, e As EventArgs) Handles tsbLang.Click
        Dim ls As String = tstLang.Text.Trim.ToLower
        dtLang.Rows.Clear()

        ' Only the English language name is matched, case-insensitively, and the results are
        ' sorted by language code.
        Dim dr = From r As DataRow In dtAllLang
                 Where r("langnameeng").ToString.ToLower.Contains(ls)
                 Order By r("langcode").ToString
        If dr IsNot Nothing Then

            For Each r As DataRow In dr
                dtLang.Rows.Add({r("langcode").ToString,
                                r("langnamethai").ToString,
                                r("langnameeng").ToString})
            Next
        End If
    End Sub

    ''' <summary>
    ''' This handler keeps cells in the language grid selectable but not editable.
    ''' </summary>
    Private Sub dgvLang_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvLang.EditingControlShowing
        Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
        tb.ReadOnly = True
    End Sub

End Class
