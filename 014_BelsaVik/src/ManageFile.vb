Imports BelsaVik.Database
Imports System.IO

''' <summary>
''' The workstation's copy of the cataloguing dictionaries (CatData) in DbOffline/Catalog.xml
''' under the program folder, which the worksheets read when the database can't be reached.
''' New reads the file when there is one; each Write* reads its tables from the database again,
''' replaces them in Data and saves the file. A query error is shown in a warning box and leaves
''' that table as it was. TableVersion tells the callers when a table needs writing again.
''' </summary>
Public Class ManageFile
    Public ReadOnly Property Data As New CatData

    Private ReadOnly Property FilePath As String
        Get
            Return My.Application.Info.DirectoryPath & "/DbOffline/Catalog.xml"
        End Get
    End Property

    Public Sub New()
        If File.Exists(FilePath) Then Data.ReadXml(FilePath, XmlReadMode.IgnoreSchema)
    End Sub

    ''' <summary>The system parameters (lib_parameter): key and value.</summary>
    Public Sub WriteParameter()
        Dim dt As DataTable = getRows("select key, value from lib_parameter")
        If dt Is Nothing Then Exit Sub
        Data.Parameter.Clear()
        For Each dr As DataRow In dt.Rows
            Data.Parameter.AddParameterRow(dr("key").ToString, dr("value").ToString)
        Next
        save()
    End Sub

    ''' <summary>The bibliographic tags (lib_bibtag); only "1" is repeatable.</summary>
    Public Sub WriteBibTag()
        Dim dt As DataTable = getRows("select tagid, tagname, repeatable, description from lib_bibtag order by tagid")
        If dt Is Nothing Then Exit Sub
        Data.BibTag.Clear()
        For Each dr As DataRow In dt.Rows
            Data.BibTag.AddBibTagRow(dr("tagid").ToString, dr("tagname").ToString, dr("repeatable").ToString = "1", dr("description").ToString)
        Next
        save()
    End Sub

    ''' <summary>The subfields of each tag (lib_bibsubfield).</summary>
    Public Sub WriteSubfield()
        Dim dt As DataTable = getRows("select tagid, subfield, repeatable, description from lib_bibsubfield order by tagid, subfield")
        If dt Is Nothing Then Exit Sub
        Data.BibSubfield.Clear()
        For Each dr As DataRow In dt.Rows
            Data.BibSubfield.AddBibSubfieldRow(dr("tagid").ToString, dr("subfield").ToString, dr("repeatable").ToString = "1", dr("description").ToString)
        Next
        save()
    End Sub

    ''' <summary>The indicator codes of each tag and position (lib_bibindicator).</summary>
    Public Sub WriteIndicator()
        Dim dt As DataTable = getRows("select tagid, indicatorno, indicatorcode, description from lib_bibindicator order by tagid, indicatorno, indicatorcode")
        If dt Is Nothing Then Exit Sub
        Data.BibIndicator.Clear()
        For Each dr As DataRow In dt.Rows
            Data.BibIndicator.AddBibIndicatorRow(dr("tagid").ToString, CInt(dr("indicatorno").ToString), dr("indicatorcode").ToString, dr("description").ToString)
        Next
        save()
    End Sub

    ''' <summary>The languages (lib_language).</summary>
    Public Sub WriteLanguage()
        Dim dt As DataTable = getRows("select langcode, langnamethai, langnameeng from lib_language order by langcode")
        If dt Is Nothing Then Exit Sub
        Data.Language.Clear()
        For Each dr As DataRow In dt.Rows
            Data.Language.AddLanguageRow(dr("langcode").ToString, dr("langnamethai").ToString, dr("langnameeng").ToString)
        Next
        save()
    End Sub

    ''' <summary>The countries (lib_country).</summary>
    Public Sub WriteCountry()
        Dim dt As DataTable = getRows("select cntycode, cntynamethai, cntynameeng from lib_country order by cntycode")
        If dt Is Nothing Then Exit Sub
        Data.Country.Clear()
        For Each dr As DataRow In dt.Rows
            Data.Country.AddCountryRow(dr("cntycode").ToString, dr("cntynamethai").ToString, dr("cntynameeng").ToString)
        Next
        save()
    End Sub

    ''' <summary>
    ''' The initial worksheets of the catalogue (lib_initemplate type 1); subtype is "1" and the
    ''' two-digit material type, as MARCConverter reads it.
    ''' </summary>
    Public Sub WriteTemplate()
        Dim dt As DataTable = getRows("select tagid, indicator1, indicator2, subfield, require, subtype from lib_initemplate where type='1' order by subtype")
        If dt Is Nothing Then Exit Sub
        Data.InitTemplate.Clear()
        For Each dr As DataRow In dt.Rows
            Data.InitTemplate.AddInitTemplateRow(dr("tagid").ToString, dr("indicator1").ToString, dr("indicator2").ToString, dr("subfield").ToString, dr("require").ToString = "1", CInt(dr("subtype").ToString) - 100)
        Next
        save()
    End Sub

    ''' <summary>
    ''' The fixed-field positions (lib_bibctrlpos), each with its codes (lib_bibctrlcode) or once
    ''' with an empty code where it has none.
    ''' </summary>
    Public Sub WriteCodePosition()
        Dim dt As DataTable = getRows("select a.tagid, a.material, a.position, a.description posdesc, b.code, b.description codedesc " &
                                      "from lib_bibctrlpos a left join lib_bibctrlcode b on a.posid=b.posid order by a.tagid, a.material, a.position, b.code")
        If dt Is Nothing Then Exit Sub
        Data.CodePosition.Clear()
        For Each dr As DataRow In dt.Rows
            Data.CodePosition.AddCodePositionRow(dr("tagid").ToString, dr("material").ToString, dr("position").ToString, dr("posdesc").ToString, dr("code").ToString, dr("codedesc").ToString)
        Next
        save()
    End Sub

    Private Function getRows(ByVal sql As String) As DataTable
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql)
        If dt Is Nothing Then MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return dt
    End Function

    Private Sub save()
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        Data.WriteXml(FilePath, XmlWriteMode.WriteSchema)
    End Sub
End Class
